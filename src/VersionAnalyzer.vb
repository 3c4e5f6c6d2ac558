''' <summary>
''' Nests an Analyzer that keeps a character array with a read index and length, plus a CharType
''' enum of character kinds.
''' </summary>
Public Class VersionAnalyzer
    Private Class Analyzer
        Friend Enum CharType
            Init = 0
            Number = 1
            Letter = 2
            Signal = 3
            Unknow = 4
        End Enum

        Private source As Char()
        Private index As Integer = 0
        Private length As Integer = 0

    End Class
End Class
