''' <summary>
''' Fills one read-only grid tab per sheet of a workbook, or a single tab for CSV, adding each row
''' as its field values.
''' </summary>
Public Class userVelteNexExcel
    Inherits UserControl

    Public Sub New(ByVal FilePath As String)
        Dim Tabs As New TabControl With {.Dock = DockStyle.Fill, .Parent = Me}
        Using Stream = IO.File.OpenRead(FilePath), Reader = If(FilePath.ToLower.EndsWith(".csv"), ExcelDataReader.ExcelReaderFactory.CreateCsvReader(Stream), ExcelDataReader.ExcelReaderFactory.CreateReader(Stream))
            ' The first sheet is read before NextResult is tested, so a file with one sheet still
            ' gets its tab.
            Do
                Tabs.TabPages.Add(Reader.Name)
                Dim Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .ColumnCount = Reader.FieldCount, .Parent = Tabs.TabPages(Tabs.TabCount - 1)}
                While Reader.Read()
                    Grid.Rows.Add(Enumerable.Range(0, Reader.FieldCount).Select(AddressOf Reader.GetValue).ToArray())
                End While
            Loop While Reader.NextResult()
        End Using
    End Sub
End Class
