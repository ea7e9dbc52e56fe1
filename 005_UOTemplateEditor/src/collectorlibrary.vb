''' <summary>
''' The Collector's Library: a tree of categories and the items linked to them (selectItem adds
''' item nodes: key = item id, text = item name, tag = layer), kept in an XML file.
''' </summary>
Public Class collectorlibrary
    ' Texts the language file sets (MainFrm.applyLanguage); the English ones stand until then.
    Public ShowAll As String = "Show all"
    Public ShowMyCollection As String = "Show my collection"
    Public HideMyCollection As String = "Hide my collection"
    Public minutes As String = "minutes"
    Public hours As String = "hours"
    Public days As String = "days"
    Public months As String = "months"
    Public collections As String = "Collections"
    Private libraryFile As String = IO.Path.Combine(Application.StartupPath, "CollectorLibrary.xml")

    Private Sub collectorlibrary_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        MainFrm.applyLanguage(Me)
    End Sub

    ''' <summary>
    ''' Writes the whole tree to the library file, one Node element per tree node nested as in the
    ''' tree, with the node's key, text, tag and place in my collection.
    ''' </summary>
    Public Sub RegenerateXML()
        Dim doc As New Xml.XmlDocument
        doc.AppendChild(doc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
        doc.AppendChild(doc.CreateElement("CollectorLibrary"))
        AppendNodes(doc.DocumentElement, Library.Nodes)
        doc.Save(libraryFile)
    End Sub

    Private Sub AppendNodes(ByVal parent As Xml.XmlElement, ByVal nodes As TreeNodeCollection)
        For Each node As TreeNode In nodes
            Dim element As Xml.XmlElement = parent.OwnerDocument.CreateElement("Node")
            element.SetAttribute("Key", node.Name)
            element.SetAttribute("Text", node.Text)
            element.SetAttribute("Tag", CStr(node.Tag))
            element.SetAttribute("Collection", node.StateImageKey)
            parent.AppendChild(element)
            AppendNodes(element, node.Nodes)
        Next
    End Sub
End Class
