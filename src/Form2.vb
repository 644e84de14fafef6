''' <summary>
''' The window shown full size on the second display. MaskCreator draws the measuring patch, the
''' alignment markers and the mask image on it.
''' </summary>
Public Class Form2

End Class
