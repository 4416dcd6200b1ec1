Partial Class VolumeDesigner
    Inherits System.Windows.Forms.UserControl

End Class
