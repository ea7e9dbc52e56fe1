''' <summary>
''' Shows a creature's picture in a window of its own; the Bestiary puts the image in BeastPic and shows it.
''' </summary>
Public Class ImageView

End Class
