''' <summary>
''' Hosts one file viewer at a time, chosen by the file's extension. MyShow records the path and
''' removes the previous viewer. If the file exists, it adds a viewer filling this control, for PDF,
''' image, spreadsheet or document extensions, checked in that order. A missing file or unlisted
''' extension leaves the control empty, and any exception is swallowed, so callers never see an
''' error.
''' </summary>
Public Class userVelteNex
    Public Property Path As String

    ''' <summary>
    ''' Each entry is matched with EndsWith against the lowercased extension, so entries must be
    ''' lowercase, and the first list with a match picks the viewer.
    ''' </summary>
    Private ImageExt() = {".jpg", ".png", ".tif", ".bmp", ".jpeg", ".gif"}
    Private ExcelExt() = {".xls", ".xlsx", ".csv"}
    Private WordExt() = {".doc", ".docx", ".txt", ".rtf", ".docm", ".html", ".mht"}

    Public Sub MyShow(ByVal FilePath As String)
        Try
            Path = FilePath
            ' Disposes the previous viewer before Clear detaches it, since Clear alone does not
            ' dispose controls.
            If HasChildren Then Controls(0).Dispose()
            Me.Controls.Clear()

            If My.Computer.FileSystem.FileExists(Path) = True Then

                ' Extension keeps the dot: "Sales.XLSX" gives ".xlsx", which fails the PDF and
                ' image checks and opens userVelteNexExcel.
                Dim ext = New System.IO.FileInfo(Path).Extension.ToLower
                Dim FileFlag As Boolean = False

                If ext.EndsWith(".pdf") Then
                    Me.Controls.Add(New userVelteNexPdf(Path) With {.Dock = DockStyle.Fill})
                    FileFlag = True
                    Exit Sub
                End If

                If FileFlag = False Then
                    For Each Item As String In ImageExt
                        If ext.EndsWith(Item) Then
                            Me.Controls.Add(New userVelteNexpic(Path) With {.Dock = DockStyle.Fill})
                            FileFlag = True
                            Exit Sub
                        End If
                    Next
                End If

                If FileFlag = False Then
                    For Each Item As String In ExcelExt
                        If ext.EndsWith(Item) Then
                            Me.Controls.Add(New userVelteNexExcel(Path) With {.Dock = DockStyle.Fill})
                            FileFlag = True
                            Exit Sub
                        End If
                    Next
                End If

                If FileFlag = False Then
                    For Each Item As String In WordExt
                        If ext.EndsWith(Item) Then
                            Me.Controls.Add(New userObredexWord(Path) With {.Dock = DockStyle.Fill})
                            FileFlag = True
                            Exit Sub
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    Public Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub

End Class
