''' <summary>
''' Shows one image file in a docked picture box, scaled to fit with its aspect ratio kept.
''' </summary>
Public Class userVelteNexpic
    Inherits UserControl

    Public Sub New(ByVal FilePath As String)
        Controls.Add(New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom, .Image = Image.FromFile(FilePath)})
    End Sub
End Class
