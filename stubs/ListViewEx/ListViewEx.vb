' Stand-in for the third-party ListViewEx control (a ListView whose cells are edited in place
' with an editor control the form owns), which no package registry serves. Written from the
' callers in 001 and 005 only: the members they use, no Windows messages.
Namespace ListViewEx

    ''' <summary>The row and the column of a clicked or edited cell.</summary>
    Public Class SubItemEventArgs
        Inherits EventArgs

        Private m_item As ListViewItem
        Private m_subItem As Integer

        Public Sub New(ByVal item As ListViewItem, ByVal subItem As Integer)
            m_item = item
            m_subItem = subItem
        End Sub

        Public ReadOnly Property Item() As ListViewItem
            Get
                Return m_item
            End Get
        End Property

        Public ReadOnly Property SubItem() As Integer
            Get
                Return m_subItem
            End Get
        End Property
    End Class

    ''' <summary>The text an edit ends with; handlers may change it or cancel the write-back.</summary>
    Public Class SubItemEndEditingEventArgs
        Inherits SubItemEventArgs

        Private m_displayText As String
        Private m_cancel As Boolean

        Public Sub New(ByVal item As ListViewItem, ByVal subItem As Integer, ByVal display As String, ByVal cancel As Boolean)
            MyBase.New(item, subItem)
            m_displayText = display
            m_cancel = cancel
        End Sub

        Public Property DisplayText() As String
            Get
                Return m_displayText
            End Get
            Set(ByVal value As String)
                m_displayText = value
            End Set
        End Property

        Public Property Cancel() As Boolean
            Get
                Return m_cancel
            End Get
            Set(ByVal value As Boolean)
                m_cancel = value
            End Set
        End Property
    End Class

    ''' <summary>A details ListView that reports clicked cells and edits one cell at a time.</summary>
    Public Class ListViewEx
        Inherits ListView

        Private m_doubleClickActivation As Boolean
        Private m_editor As Control
        Private m_item As ListViewItem
        Private m_subItem As Integer

        Public Event SubItemClicked(ByVal sender As Object, ByVal e As SubItemEventArgs)
        Public Event SubItemEndEditing(ByVal sender As Object, ByVal e As SubItemEndEditingEventArgs)

        Public Sub New()
            Me.View = System.Windows.Forms.View.Details
            Me.FullRowSelect = True
        End Sub

        ''' <summary>True: a double click on a cell reports it; False: a single click does.</summary>
        Public Property DoubleClickActivation() As Boolean
            Get
                Return m_doubleClickActivation
            End Get
            Set(ByVal value As Boolean)
                m_doubleClickActivation = value
            End Set
        End Property

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If Not m_doubleClickActivation AndAlso e.Button = MouseButtons.Left Then CellClicked(e.X, e.Y)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            If m_doubleClickActivation AndAlso e.Button = MouseButtons.Left Then CellClicked(e.X, e.Y)
        End Sub

        ' Distance of a column's left edge from the row's left edge, in display order.
        Private Function CellLeft(ByVal column As ColumnHeader) As Integer
            Dim left As Integer = 0
            For Each c As ColumnHeader In Columns
                If c.DisplayIndex < column.DisplayIndex Then left += c.Width
            Next
            Return left
        End Function

        Private Sub CellClicked(ByVal x As Integer, ByVal y As Integer)
            Dim item As ListViewItem = GetItemAt(x, y)
            If item Is Nothing Then Return
            Dim rowLeft As Integer = item.GetBounds(ItemBoundsPortion.Entire).Left
            For Each c As ColumnHeader In Columns
                Dim left As Integer = rowLeft + CellLeft(c)
                If x >= left And x < left + c.Width Then
                    RaiseEvent SubItemClicked(Me, New SubItemEventArgs(item, c.Index))
                    Return
                End If
            Next
        End Sub

        ''' <summary>Puts the editor over the cell with the cell's text; Enter or leaving it ends the edit, Esc cancels.</summary>
        Public Sub StartEditing(ByVal editor As Control, ByVal item As ListViewItem, ByVal subItem As Integer)
            ' An edit of this cell already running goes on (a click on a row just added to edit).
            If m_editor IsNot Nothing AndAlso m_item Is item AndAlso m_subItem = subItem Then Return
            EndEditing(True)
            Dim row As Rectangle = item.GetBounds(ItemBoundsPortion.Entire)
            Dim cell As New Rectangle(row.Left + CellLeft(Columns(subItem)), row.Top, Columns(subItem).Width, row.Height)
            If editor.Parent Is Nothing Then Controls.Add(editor)
            editor.Bounds = editor.Parent.RectangleToClient(RectangleToScreen(cell))
            editor.Text = IIf(subItem < item.SubItems.Count, item.SubItems(subItem).Text, "")
            editor.Visible = True
            editor.BringToFront()
            editor.Focus()
            ' Recorded only now: focusing the editor makes the list lose focus, and several forms
            ' end the edit from the list's LostFocus.
            m_item = item
            m_subItem = subItem
            m_editor = editor
            AddHandler editor.Leave, AddressOf Editor_Leave
            AddHandler editor.KeyPress, AddressOf Editor_KeyPress
        End Sub

        ''' <summary>Ends the current edit; with acceptChanges the handlers see the new text, then it goes into the cell.</summary>
        Public Sub EndEditing(ByVal acceptChanges As Boolean)
            If m_editor Is Nothing Then Return
            Dim editor As Control = m_editor
            m_editor = Nothing
            RemoveHandler editor.Leave, AddressOf Editor_Leave
            RemoveHandler editor.KeyPress, AddressOf Editor_KeyPress
            If acceptChanges Then
                Dim e As New SubItemEndEditingEventArgs(m_item, m_subItem, editor.Text, False)
                RaiseEvent SubItemEndEditing(Me, e)
                If Not e.Cancel Then
                    While m_item.SubItems.Count <= m_subItem
                        m_item.SubItems.Add("")
                    End While
                    m_item.SubItems(m_subItem).Text = e.DisplayText
                End If
            End If
            editor.Visible = False
        End Sub

        Private Sub Editor_Leave(ByVal sender As Object, ByVal e As EventArgs)
            EndEditing(True)
        End Sub

        Private Sub Editor_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(27) Then
                e.Handled = True
                EndEditing(e.KeyChar = ChrW(13))
                Focus()
            End If
        End Sub
    End Class

End Namespace
