''' <summary>
''' Checks the plist reader from end to end. plistDocument loads a file and exposes its title line,
''' inner XML and root node. plistNode splits a fragment into name, inner XML, full XML, child nodes
''' and key/value pairs, and plistSeek walks tags one at a time. The asserts compare exact strings,
''' so the newlines between elements are part of what is checked.
''' </summary>
Public Class PlistTests

    <Fact>
    Public Sub LoadsAPlistFileAndReadsItsKeysAndNodes()
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllText(file, "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf &
            "<!DOCTYPE plist PUBLIC ""-//Apple//DTD PLIST 1.0//EN"" ""PropertyList-1.0.dtd"">" & vbLf &
            "<plist version=""1.0"">" & vbLf & "<dict>" & vbLf &
            "<key>CFBundleName</key><string>App</string>" & vbLf &
            "<key>Flag</key><true/>" & vbLf & "<key>Off</key><false/>" & vbLf &
            "<key>List</key><array><string>a</string><string>b</string></array>" & vbLf &
            "<key>Sub</key><dict><key>Inner</key><string>x</string></dict>" & vbLf &
            "</dict>" & vbLf & "</plist>" & vbLf)
        Dim document As New plistDocument(file)
        ' The file is deleted right after the constructor, so the document must have read
        ' everything it needs while it was being built.
        IO.File.Delete(file)

        ' Title is the plist opening tag with its attribute, not the XML declaration or the
        ' DOCTYPE line.
        Assert.Equal("<plist version=""1.0"">", document.Title)
        Assert.StartsWith(vbLf & "<dict>", document.InnerXML)
        Assert.EndsWith("</dict>" & vbLf, document.InnerXML)
        Dim root As plistNode = document.DocumentElement
        Assert.Equal("dict", root.Name)
        ' Only keys whose value sits directly in the root dict are listed, in file order. The true
        ' and false elements come back as True and False, and the keys that hold an array or a
        ' dict are absent from Keys.
        Assert.Equal({"CFBundleName=App", "Flag=True", "Off=False"}, root.Keys.Select(Function(k) k.Name & "=" & k.Value).ToArray())
        Dim list As plistNode = root.ChildNodes.Single(Function(n) n.Name = "array")
        Assert.Equal("<string>a</string><string>b</string>", list.InnerXML)
        Assert.Equal("<array><string>a</string><string>b</string></array>", list.FullXML)
        Assert.Equal({"a", "b"}, list.ChildNodes.Select(Function(n) n.InnerXML).ToArray())
        Dim nested As plistNode = root.ChildNodes.Last(Function(n) n.Name = "dict")
        Assert.Equal("Inner", nested.Keys.Single().Name)
        Assert.Equal("x", nested.Keys.Single().Value)
    End Sub

    <Fact>
    Public Sub AMissingFileThrowsFromNew()
        ' The lambda makes the constructor run inside Assert.Throws, and a fresh GUID name keeps
        ' the file from existing.
        Assert.Throws(Of FileNotFoundException)(Function() New plistDocument(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".plist")))
    End Sub

    <Fact>
    Public Sub NodesReadLeavesSelfClosingElementsAndNestedDicts()
        Dim leaf As New plistNode("<key>CFBundleName</key>")
        Assert.False(leaf.HasChildNodes)
        Assert.Equal("CFBundleName", leaf.InnerXML)
        Assert.Equal("<key>CFBundleName</key>", leaf.FullXML)

        Dim selfClosing As New plistNode("<true/>")
        Assert.Equal("true", selfClosing.Name)
        Assert.Equal("", selfClosing.InnerXML)
        Assert.Equal("<true/>", selfClosing.FullXML)

        ' ChildNodes stops at the inner dict's end tag, so the B key and its true element are not
        ' listed at this level, and Keys here holds only C.
        Dim nested As New plistNode("<dict><key>A</key><dict><key>B</key><true/></dict><key>C</key><string>c</string></dict>")
        Assert.Equal({"key", "dict", "key", "string"}, nested.ChildNodes.Select(Function(n) n.Name).ToArray())
        Assert.Equal("<dict><key>B</key><true/></dict>", nested.ChildNodes(1).FullXML)
        Assert.Equal("B=True", nested.ChildNodes(1).Keys.Select(Function(k) k.Name & "=" & k.Value).Single())
        Assert.Equal({"C=c"}, nested.Keys.Select(Function(k) k.Name & "=" & k.Value).ToArray())

        ' Attributes stay in FullXML but not in Name, and the xml:space attribute on the string
        ' element does not stop its value being read.
        Dim withAttributes As New plistNode("<plist version=""1.0""><dict><key>A</key><string xml:space=""preserve"">a</string></dict></plist>")
        Assert.Equal("plist", withAttributes.Name)
        Assert.Equal("<dict><key>A</key><string xml:space=""preserve"">a</string></dict>", withAttributes.InnerXML)
        Assert.Equal("<plist version=""1.0"">" & withAttributes.InnerXML & "</plist>", withAttributes.FullXML)
        Assert.Equal("A=a", withAttributes.ChildNodes.Single().Keys.Select(Function(k) k.Name & "=" & k.Value).Single())
    End Sub

    <Fact>
    Public Sub SeekWalksTheTagsToTheEndAndResets()
        Dim seek As New plistSeek("<a><b/></a>")
        Assert.Equal("<a>", seek.GetElement)
        Assert.Equal(3, seek.SeekPosition)
        ' GetNextElement looks ahead without moving the position, so the following GetElement
        ' returns the same tag.
        Assert.Equal("<b/>", seek.GetNextElement)
        Assert.Equal("<b/>", seek.GetElement)
        Assert.Equal("</a>", seek.GetElement)
        ' At the end both reads give an empty string rather than throwing, and Reset goes back to
        ' the first tag.
        Assert.Equal("", seek.GetNextElement)
        Assert.Equal("", seek.GetElement)
        seek.Reset()
        Assert.Equal("<a>", seek.GetElement)
    End Sub

End Class
