''' <summary>
''' Label strings that each wrap a name between the fixed markers "_$!&lt;" and "&gt;!$_"; Home, for
''' instance, is "_$!&lt;Home&gt;!$_", so comparisons must use the whole constant.
''' </summary>
Public Structure SystemLabelTypes
    Private Event notuse()
    Public Const Mobile As String = "_$!<Mobile>!$_"
    Public Const Home As String = "_$!<Home>!$_"
    Public Const Work As String = "_$!<Work>!$_"
    Public Const Main As String = "_$!<Main>!$_"
    Public Const HomeFax As String = "_$!<HomeFAX>!$_"
    Public Const WorkFax As String = "_$!<WorkFAX>!$_"
    Public Const Pager As String = "_$!<Pager>!$_"
    Public Const HomePage As String = "_$!<HomePage>!$_"
    Public Const Other As String = "_$!<Other>!$_"
    Public Const Anniversary As String = "_$!<Anniversary>!$_"
End Structure
