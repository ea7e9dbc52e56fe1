''' <summary>
''' Dialog that links a stored item template as a child of the selected node in another form's tree
''' view. Loading fills a layer list. Choosing a layer lists the item files for that layer from the
''' Items folder beside the executable. Confirming builds a key from the layer and item name, adds
''' and selects the node, and asks the parent to rebuild its XML. The caller must set MyParent and
''' tree before showing the dialog.
''' </summary>
Public Class selectItem
    Public MyParent As collectorlibrary = Nothing
    Public tree As TreeView = Nothing
    Private Sub selectItem_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs however the dialog closes, so the parent form becomes usable again whether or not a
        ' node was added.
        MyParent.Enabled = True
    End Sub

    Private Sub selectItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        MainFrm.applyLanguage(Me)
        Text = MyParent.LinkAnItemToolStripMenuItem.Text
        If MyParent Is Nothing Or tree Is Nothing Then Me.Close()
        LangLayersList.Items.Clear()
        For layer = 0 To MainFrm.langLayers.Count - 1
            LangLayersList.Items.Add(MainFrm.langLayers(layer).ToString())
        Next
        ' Setting the index raises SelectedIndexChanged, which fills the item list for the first
        ' layer.
        LangLayersList.SelectedIndex = 0
    End Sub

    Private Sub LangLayersList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LangLayersList.KeyDown
        If e.KeyCode = Keys.Enter Then SelectNextControl(sender, True, True, True, True)
    End Sub

    Private Sub LangLayersList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LangLayersList.SelectedIndexChanged
        ' The displayed language names map by position to Layers, whose entries are the file-name
        ' prefixes.
        Layers.SelectedIndex = LangLayersList.SelectedIndex
        itemlist.Items.Clear()
        Dim ItemsDirectory As String = Application.StartupPath + "\Items\"
        If Not IO.Directory.Exists(ItemsDirectory) Then IO.Directory.CreateDirectory(ItemsDirectory)
        ' Item files are named "<layer>_<name>.uteItem", so the pattern keeps only the current
        ' layer's files.
        Dim IDs As String() = IO.Directory.GetFiles(ItemsDirectory, Layers.Items(Layers.SelectedIndex) & "_*.uteItem")
        For id = 0 To IDs.Length - 1
            ' Path to item name, e.g. "...\Items\Head_Helm.uteItem" gives "Head_Helm.uteItem",
            ' then "Helm.uteItem", then "Helm". All text after the layer prefix is kept.
            IDs(id) = IDs(id).Split("\"c, "/"c)(IDs(id).Split("\"c, "/"c).Length - 1)
            IDs(id) = IDs(id).Substring(Layers.Items(Layers.SelectedIndex).ToString().Length + 1)
            ' Drops the last extension from the name.
            IDs(id) = IDs(id).Replace("." + IDs(id).Split("."c)(IDs(id).Split("."c).Length - 1), "")
            itemlist.Items.Add(IDs(id))
        Next
        itemlist.Text = ""
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not itemlist.Text = "" Then
            ' For example, "Dragon's Helm" in layer Head gives "Head_Dragon__s_Helm", and a
            ' backtick is treated as an apostrophe.
            Dim UIDstr As String = Layers.Items(Layers.SelectedIndex) & "_" & itemlist.Text.Replace("`", "'").Replace("'", "__").Replace(" ", "_")
checkagain:
            ' Each disallowed character is removed everywhere and the scan restarts because the
            ' string got shorter, so "Head_Helm+1" becomes "Head_Helm1".
            For i = 0 To UIDstr.Length - 1
                If Char.IsLetter(UIDstr.Chars(i)) = False And Char.IsDigit(UIDstr.Chars(i)) = False And Not UIDstr.Chars(i) = "_" Then
                    UIDstr = UIDstr.Replace(UIDstr.Chars(i), "")
                    GoTo checkagain
                End If
            Next
            ' The key is the cleaned ID and the text is the typed name, and a node must be
            ' selected first.
            Dim newNode As TreeNode = tree.SelectedNode.Nodes.Add(UIDstr, itemlist.Text)
            newNode.Tag = Layers.Items(Layers.SelectedIndex)
            ' The image is two past the layer's position, so the first layer uses image 2.
            Dim layerI As Integer = Item_Maker.Layers.Items.IndexOf(newNode.Tag) + 2
            newNode.ImageIndex = layerI
            newNode.SelectedImageIndex = layerI
            tree.Sort()
            newNode.EnsureVisible()
            tree.SelectedNode = newNode
            MyParent.RegenerateXML()
        End If
        ' The dialog closes even when no name was entered.
        Me.Close()
    End Sub

    Private Sub itemlist_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles itemlist.KeyDown
        If e.KeyCode = Keys.Enter Then btnOK_Click(sender, New EventArgs)
    End Sub

    Private Sub itemlist_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles itemlist.SelectedIndexChanged

    End Sub
End Class
