''' <summary>
''' Checks the viewer against sample files, reaching each hosted control as the first child of the
''' viewer's first child, with one viewer reused across calls within a test.
''' </summary>
Public Class ViewerTests
    Private Viewer As New VelteNex.userVelteNex

    Private Function Show(ByVal Name As String) As Object
        Viewer.MyShow("../../../data/" & Name)
        Return Viewer.Controls(0).Controls(0)
    End Function

    <Fact>
    Public Sub PdfShowsEveryPage()
        Dim Pdf = Show("sample.PDF")
        Assert.Equal(2, Pdf.Controls.Count)
        ' Showing a missing file is expected to dispose the previous control, leave the viewer
        ' empty and still record the path.
        Viewer.MyShow("missing.pdf")
        Assert.True(Pdf.IsDisposed)
        Assert.Empty(Viewer.Controls)
        Assert.Equal("missing.pdf", Viewer.Path)
    End Sub

    <Fact>
    Public Sub PictureShowsTheFile()
        Assert.Equal(New Size(120, 80), Show("sample.png").Image.Size)
    End Sub

    <Theory>
    <InlineData("sample.xlsx", "Notes", 5.0)>
    <InlineData("sample.csv", "", "5")>
    Public Sub SpreadsheetShowsEachSheet(ByVal Name As String, ByVal LastSheet As String, ByVal Qty As Object)
        Dim Tabs = Show(Name)
        Assert.Equal(LastSheet, Tabs.TabPages(Tabs.TabCount - 1).Text)
        Dim Grid = Tabs.TabPages(0).Controls(0)
        Assert.Equal(3, Grid.Rows.Count)
        ' The cell at column 1, row 2 comes back as a Double from the workbook but as text from
        ' CSV.
        Assert.Equal(Qty, Grid(1, 2).Value)
    End Sub

    <Theory>
    <InlineData("sample.doc")>
    <InlineData("sample.docx")>
    Public Sub DocumentShowsALineAParagraph(ByVal Name As String)
        ' Line feeds become bars, so each paragraph shows as one segment.
        Assert.Equal("Hello & html|Second para 第二段", Show(Name).Text.Trim.Replace(vbLf, "|"))
    End Sub
End Class
