' Stand-in for the third-party LaMarvin ColorPicker control, which no package registry serves.
' Written from the caller (005 MainFrm's Notes tab): shows a colour, lets the user choose another
' in a ColorDialog on click, and raises ColorChanged when the colour changes.
Namespace LaMarvin.Windows.Forms

    Public Class ColorPicker
        Inherits Control

        Private m_color As System.Drawing.Color = System.Drawing.Color.Black

        Public Event ColorChanged As EventHandler

        Public Property Color() As System.Drawing.Color
            Get
                Return m_color
            End Get
            Set(ByVal value As System.Drawing.Color)
                If value = m_color Then Return
                m_color = value
                Invalidate()
                RaiseEvent ColorChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using b As New SolidBrush(m_color)
                e.Graphics.FillRectangle(b, 2, 2, Width - 4, Height - 4)
            End Using
            e.Graphics.DrawRectangle(Pens.Black, 2, 2, Width - 5, Height - 5)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            Using dlg As New ColorDialog
                dlg.Color = m_color
                If dlg.ShowDialog(FindForm()) = DialogResult.OK Then Color = dlg.Color
            End Using
        End Sub
    End Class

End Namespace
