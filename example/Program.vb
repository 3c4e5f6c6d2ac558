''' <summary>
''' Loads a plist file and decodes a url, both named on the command line, and prints what the
''' library gives back: Example.exe file.plist url [key ...]
''' </summary>
Module Program
    Sub Main(ByVal args As String())
        If args.Length < 2 Then
            Console.WriteLine("usage: Example.exe file.plist url [key ...]")
            Return
        End If
        Dim document As New plistDocument(args(0))
        Console.WriteLine("Title: " & document.Title)
        Show(document.DocumentElement, "")

        Dim decoder As New UrlDecoder(args(1))
        Console.WriteLine("Url: " & decoder.Url)
        For Each key As String In args.Skip(2)
            Console.WriteLine(key & " = " & decoder.GetValue(key))
        Next
        Console.WriteLine("Outlook contacts: " & New AddressBookSyncHelper().Enable)
    End Sub

    Private Sub Show(ByVal node As plistNode, ByVal indent As String)
        Console.WriteLine(indent & "<" & node.Name & ">")
        For Each key As plistKey In node.Keys
            Console.WriteLine(indent & "  " & key.Name & " = " & key.Value)
        Next
        For Each child As plistNode In node.ChildNodes
            If child.HasChildNodes Then Show(child, indent & "  ")
        Next
    End Sub
End Module
