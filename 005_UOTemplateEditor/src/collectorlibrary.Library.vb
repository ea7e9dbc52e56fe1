Partial Public Class collectorlibrary
    ' What the tree shows: 0 everything, 1 only my collection, 2 all but my collection. While a
    ' part is hidden the tree is not edited, so RegenerateXML never saves a filtered tree.
    Private view As Integer = 0
    Private WithEvents ShowMyCollectionToolStripMenuItem As New ToolStripMenuItem

    Private Sub collectorlibrary_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        AdvancedToolStripMenuItem.DropDownItems.Add(ShowMyCollectionToolStripMenuItem)
        LoadLibrary()
    End Sub

    ''' <summary>
    ''' Fills the tree from the library file (an empty library is the Collections node alone).
    ''' </summary>
    Private Sub LoadLibrary()
        Library.Nodes.Clear()
        If IO.File.Exists(libraryFile) Then
            Dim doc As New Xml.XmlDocument
            doc.Load(libraryFile)
            ReadNodes(Library.Nodes, doc.DocumentElement)
        End If
        If Library.Nodes.Count = 0 Then Library.Nodes.Add(collections)
        Library.ExpandAll()
        Library.ContextMenuStrip = If(view = 0, TreeMenu, Nothing)
        ResetMyCollectionToolStripMenuItem.Enabled = (view = 0)
    End Sub

    Private Sub ReadNodes(ByVal nodes As TreeNodeCollection, ByVal parent As Xml.XmlElement)
        For Each element As Xml.XmlElement In parent.SelectNodes("Node")
            Dim state As String = element.GetAttribute("Collection")
            Dim mine As Boolean = state = "Owned" Or state = "Partial"
            If element.GetAttribute("Tag") <> "" And (view = 1 And Not mine Or view = 2 And mine) Then Continue For
            Dim node As TreeNode = nodes.Add(element.GetAttribute("Key"), element.GetAttribute("Text"))
            If element.GetAttribute("Tag") <> "" Then node.Tag = element.GetAttribute("Tag")
            SetState(node, state)
            ReadNodes(node.Nodes, element)
        Next
    End Sub

    ''' <summary>
    ''' An item's place in my collection (Owned, Partial, NotOwned or none), kept in the node's
    ''' StateImageKey and shown by its colour.
    ''' </summary>
    Private Sub SetState(ByVal node As TreeNode, ByVal state As String)
        node.StateImageKey = state
        Select Case state
            Case "Owned" : node.ForeColor = Color.Green
            Case "Partial" : node.ForeColor = Color.DarkOrange
            Case "NotOwned" : node.ForeColor = Color.Red
            Case Else : node.ForeColor = Color.Empty
        End Select
    End Sub

    Private Function ItemFile(ByVal node As TreeNode) As String
        ' selectItem tags an item node with its layer: "Head" and "Cap" give Items\Head_Cap.uteItem.
        Return Application.StartupPath & "\Items\" & node.Tag & "_" & node.Text & ".uteItem"
    End Function

    Private Sub ShowInfo(ByVal lbl As Label, ByVal value As String)
        ' The caption the language file gave is kept in Tag and the value put after it.
        If lbl.Tag Is Nothing Then lbl.Tag = lbl.Text
        lbl.Text = lbl.Tag & " " & value
    End Sub

    Private Sub Library_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles Library.NodeMouseClick
        ' A right click selects the node the menu is opened on.
        Library.SelectedNode = e.Node
    End Sub

    ''' <summary>
    ''' Shows the selected item's picture, description and whether it can be stolen, from its
    ''' .uteItem. No item file holds spawn times or a personal note, so those labels keep their
    ''' captions.
    ''' </summary>
    Private Sub Library_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Library.AfterSelect
        Dim desc As String = "", stealable As String = ""
        creatureImage.Image = My.Resources.image_not_available
        If e.Node.Tag IsNot Nothing AndAlso IO.File.Exists(ItemFile(e.Node)) Then
            Dim img As String = Application.StartupPath & "\Items\Images\" & BaseTools.XMLOP.ReadElement(ItemFile(e.Node), "Image")
            If IO.File.Exists(img) Then creatureImage.Image = MainFrm.LoadImage(img)
            desc = BaseTools.XMLOP.ReadElement(ItemFile(e.Node), "Description")
            stealable = If(BaseTools.XMLOP.ReadElement(ItemFile(e.Node), "Stealable") = "True", MainFrm.yes, MainFrm.no)
        End If
        ShowInfo(lbldescription, desc)
        ShowInfo(lblstealableinfo, stealable)
        ShowInfo(lblminspawn, "")
        ShowInfo(lblmaxspawn, "")
        ShowInfo(lblPersonalNote, "")
    End Sub

    Private Sub TreeMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TreeMenu.Opening
        ' The node under the mouse: a right click selects it only after the menu opens (Mono).
        Dim node As TreeNode = Library.GetNodeAt(Library.PointToClient(MousePosition))
        Dim category As Boolean = node IsNot Nothing AndAlso node.Tag Is Nothing
        Dim item As Boolean = node IsNot Nothing AndAlso node.Tag IsNot Nothing
        NewCategoryToolStripMenuItem.Enabled = category
        ' The Collections node itself is neither renamed nor removed.
        EditCategoryToolStripMenuItem.Enabled = category AndAlso node.Parent IsNot Nothing
        RemoveCategoryToolStripMenuItem.Enabled = category AndAlso node.Parent IsNot Nothing
        NewItemToolStripMenuItem.Enabled = category
        LinkAnItemToolStripMenuItem.Enabled = category
        EditItemToolStripMenuItem.Enabled = item
        RemoveItemToolStripMenuItem.Enabled = item
        PutInMyCollectionToolStripMenuItem.Enabled = item
        PartialOwnedToolStripMenuItem.Enabled = item
        NotOwnedToolStripMenuItem.Enabled = item
        RemoveFromMyCollectionToolStripMenuItem.Enabled = item
    End Sub

    Private Sub NewCategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewCategoryToolStripMenuItem.Click
        Dim node As TreeNode = Library.SelectedNode.Nodes.Add(NewCategoryToolStripMenuItem.Text)
        Library.SelectedNode = node
        EditCategoryToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub EditCategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditCategoryToolStripMenuItem.Click
        Library.LabelEdit = True
        Library.SelectedNode.BeginEdit()
    End Sub

    Private Sub Library_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles Library.AfterLabelEdit
        Library.LabelEdit = False
        ' Esc or an empty name keeps the old one.
        If e.Label Is Nothing OrElse e.Label.Trim = "" Then
            e.CancelEdit = True
        Else
            e.Node.Text = e.Label.Trim
        End If
        RegenerateXML()
    End Sub

    Private Sub RemoveCategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveCategoryToolStripMenuItem.Click, RemoveItemToolStripMenuItem.Click
        Library.SelectedNode.Remove()
        RegenerateXML()
    End Sub

    Private Sub NewItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewItemToolStripMenuItem.Click
        Item_Maker.Show()
    End Sub

    Private Sub LinkAnItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkAnItemToolStripMenuItem.Click
        ' selectItem adds the chosen item under the selected category and enables this window
        ' again when it closes.
        Dim s As New selectItem
        s.MyParent = Me
        s.tree = Library
        Me.Enabled = False
        s.Show()
    End Sub

    Private Sub EditItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditItemToolStripMenuItem.Click
        Dim EIm As New Item_Maker
        EIm.Show()
        EIm.FileCall(ItemFile(Library.SelectedNode))
    End Sub

    Private Sub CollectionState_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PutInMyCollectionToolStripMenuItem.Click, PartialOwnedToolStripMenuItem.Click, NotOwnedToolStripMenuItem.Click, RemoveFromMyCollectionToolStripMenuItem.Click
        If sender Is PutInMyCollectionToolStripMenuItem Then
            SetState(Library.SelectedNode, "Owned")
        ElseIf sender Is PartialOwnedToolStripMenuItem Then
            SetState(Library.SelectedNode, "Partial")
        ElseIf sender Is NotOwnedToolStripMenuItem Then
            SetState(Library.SelectedNode, "NotOwned")
        Else
            SetState(Library.SelectedNode, "")
        End If
        RegenerateXML()
    End Sub

    Private Sub ResetMyCollectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetMyCollectionToolStripMenuItem.Click
        ResetNodes(Library.Nodes)
        RegenerateXML()
    End Sub

    Private Sub ResetNodes(ByVal nodes As TreeNodeCollection)
        For Each node As TreeNode In nodes
            SetState(node, "")
            ResetNodes(node.Nodes)
        Next
    End Sub

    Private Sub AdvancedToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdvancedToolStripMenuItem.DropDownOpening
        ' The item names what a click shows next.
        ShowMyCollectionToolStripMenuItem.Text = {ShowMyCollection, HideMyCollection, ShowAll}(view)
    End Sub

    Private Sub ShowMyCollectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowMyCollectionToolStripMenuItem.Click
        view = (view + 1) Mod 3
        LoadLibrary()
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim sfd As New SaveFileDialog
        sfd.Filter = "XML|*.xml"
        If sfd.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If Not IO.File.Exists(libraryFile) Then RegenerateXML()
        IO.File.Copy(libraryFile, sfd.FileName, True)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
