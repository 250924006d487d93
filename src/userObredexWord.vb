''' <summary>
''' Shows a document as read-only plain text in a docked rich text box, choosing the reader by the
''' lowercased file extension. HTML, MHT and DOCX content go through HtmlText to strip markup.
''' Binary DOC files go through DocText, which walks the piece table to collect text runs. Any other
''' extension leaves the box empty.
''' </summary>
Public Class userObredexWord
    Inherits UserControl

    Public Sub New(ByVal FilePath As String)
        Dim Box As New RichTextBox With {.Dock = DockStyle.Fill, .ReadOnly = True, .Parent = Me}
        Select Case IO.Path.GetExtension(FilePath).ToLower
            Case ".rtf"
                Box.LoadFile(FilePath)
            Case ".txt"
                Box.Text = IO.File.ReadAllText(FilePath)
            Case ".docx", ".docm"
                Using Zip = IO.Compression.ZipFile.OpenRead(FilePath)
                    ' Only the main document part is read, and its paragraph end tags become line
                    ' breaks in HtmlText.
                    Box.Text = HtmlText(New IO.StreamReader(Zip.GetEntry("word/document.xml").Open()).ReadToEnd)
                End Using
            Case ".doc"
                Box.Text = DocText(FilePath)
            Case ".html"
                Box.Text = HtmlText(IO.File.ReadAllText(FilePath))
            Case ".mht"
                Box.Text = HtmlText(MimeKit.MimeMessage.Load(FilePath).HtmlBody)
        End Select
    End Sub

    Private Function DocText(ByVal FilePath As String) As String
        Using Root = OpenMcdf.RootStorage.OpenRead(FilePath)
            Dim Word As New IO.BinaryReader(Root.OpenStream("WordDocument"))
            Dim Fib = Word.ReadBytes(&H1A6)
            ' The flag with value 2 in header byte &HB picks which table stream holds the piece
            ' table.
            Dim Table As New IO.BinaryReader(Root.OpenStream(If((Fib(&HB) And 2) = 0, "0Table", "1Table")))
            Table.BaseStream.Position = BitConverter.ToInt32(Fib, &H1A2)
            ' Entries flagged 1 carry an Int16 length and are skipped until the piece table entry
            ' starts.
            While Table.ReadByte() = 1
                Table.ReadBytes(Table.ReadInt16())
            End While
            ' A table of n pieces holds n+1 Int32 positions and n 8-byte descriptors, which is
            ' 12n+4 bytes, so a length of 28 gives n = 2.
            Dim n = (Table.ReadInt32() - 4) \ 12
            Dim Cp = Enumerable.Range(0, n + 1).Select(Function(i) Table.ReadInt32()).ToArray()
            Dim Result = ""
            For i = 0 To n - 1
                Dim Fc = BitConverter.ToInt32(Table.ReadBytes(8), 2)
                Dim Compressed = (Fc And &H40000000) <> 0
                ' For a flagged offset, the text is single-byte and starts at half the masked
                ' value, so &H40000800 reads from &H400. Otherwise the text takes two bytes per
                ' character.
                Word.BaseStream.Position = If(Compressed, (Fc And &H3FFFFFFF) \ 2, Fc)
                Result &= If(Compressed, System.Text.Encoding.GetEncoding(1252), System.Text.Encoding.Unicode).GetString(Word.ReadBytes((Cp(i + 1) - Cp(i)) * If(Compressed, 1, 2)))
            Next
            Return Result.Replace(vbCr, vbLf)
        End Using
    End Function

    Private Function HtmlText(ByVal Html As String) As String
        ' End tags are turned into line feeds before all tags are stripped, and entities are
        ' decoded last so that decoded angle brackets are not removed.
        Html = Regex.Replace(Html, "(?i)</(w:)?(p|h\d)>", vbLf)
        Return Net.WebUtility.HtmlDecode(Regex.Replace(Html, "(?is)<head.*?</head>|<[^>]*>", "")).Trim
    End Function
End Class
