''' <summary>
''' Created by the volume designer before it saves its picture; the picture itself is saved from
''' the PictureBox, so this class holds nothing.
''' </summary>
Public Class ScreenCapture
End Class
