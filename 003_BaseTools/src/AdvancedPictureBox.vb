Public Class AdvancedPictureBox
    Inherits PictureBox

    ''' <summary>
    ''' Raised after the Image has been changed.
    ''' </summary>
    Public Event AfterImageChanged As EventHandler

    Public Shadows Property Image As Image
        Get
            Return MyBase.Image
        End Get
        Set(ByVal value As Image)
            MyBase.Image = value
            RaiseEvent AfterImageChanged(Me, EventArgs.Empty)
        End Set
    End Property

End Class
