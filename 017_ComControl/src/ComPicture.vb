''' <summary>
''' A PictureBox subclass that adds no members of its own.
''' </summary>
Public Class ComPicture
    Inherits System.Windows.Forms.PictureBox
End Class
