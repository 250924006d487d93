''' <summary>
''' Opens the file named by the first command-line argument in a viewer that fills a 920 by 740
''' window.
''' </summary>
Module Program
    Sub Main(ByVal Args() As String)
        Dim Window As New Form With {.Width = 920, .Height = 740}
        Dim Viewer As New VelteNex.userVelteNex With {.Dock = DockStyle.Fill, .Parent = Window}
        Viewer.MyShow(Args(0))
        Application.Run(Window)
    End Sub
End Module
