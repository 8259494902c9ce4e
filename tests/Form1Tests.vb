''' <summary>
''' Exercises Form1's text normalization through its agnt method and its settings controls. The
''' normalization cases write input bytes to book.txt in a new temp folder, run agnt on that path,
''' and read back the rewritten file and sometimes the book_original.txt backup beside it. The
''' expected outputs start and end with CRLF, join wrapped lines with spaces, and keep or drop
''' breaks according to the check boxes, column width, slider and code page boxes. The button tests
''' show the form first so that PerformClick raises Click.
''' </summary>
Public Class Form1Tests

    Private Shared ReadOnly A As String = "aaaa bbbb cccc"
    Private Shared ReadOnly B As String = "dddd eeee ffff"

    ' Writes the bytes as book.txt in a fresh temp folder and runs the form's agnt on it.
    Private Shared Function Normalize(form As Form1, original As Byte()) As String
        ' A random folder name gives each call its own book.txt and backup, so cases cannot see
        ' each other's files.
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Dim book As String = Path.Combine(dir, "book.txt")
        File.WriteAllBytes(book, original)
        form.agnt(book)
        ' agnt rewrites the file in place, so this path now holds the normalized text.
        Return book
    End Function

    Private Shared Function NormalizeText(form As Form1, text As String) As String
        ' The same encoding is used to write and to read, so the comparison holds when both code
        ' page boxes are left at their defaults.
        Return File.ReadAllText(Normalize(form, Encoding.Default.GetBytes(text)), Encoding.Default)
    End Function

    Private Shared Function Narrow() As Form1
        Dim form As New Form1
        ' A column width of 10 is below the 14-character length of A and B.
        form.NUDColumn.Value = 10
        Return form
    End Function

    <Fact>
    Public Sub DefaultButtonResetsEverySetting()
        Dim form As New Form1
        form.CheckBoxAbz.Checked = False
        form.CheckBoxNumCol.Checked = False
        form.TrackBarLim.Value = 30
        form.NUDColumn.Value = 20
        form.ComboBoxCod.Text = "DOS"
        form.ComboBoxCodOut.Text = "Win-1251"
        ' PerformClick does nothing unless the button can be selected, which requires a visible
        ' form.
        form.Show()
        form.ButtonDefault.PerformClick()
        Assert.True(form.CheckBoxAbz.Checked)
        Assert.True(form.CheckBoxNumCol.Checked)
        Assert.Equal(0, form.TrackBarLim.Value)
        Assert.Equal(60D, form.NUDColumn.Value)
        Assert.Equal("Default", form.ComboBoxCod.Text)
        Assert.Equal("Default", form.ComboBoxCodOut.Text)
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        Dim form As New Form1
        form.Show()
        form.Ext.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub JoinsWrappedLinesAndKeepsTheOriginal()
        Dim line1 As String = New String("a"c, 70)
        Dim line2 As String = New String("b"c, 70)
        Dim original As Byte() = Encoding.Default.GetBytes(line1 & vbCrLf & line2 & vbCrLf)
        Dim book As String = Normalize(New Form1, original)
        ' The two 70-character lines become one line joined by a single space. The backup keeps
        ' the untouched input bytes.
        Assert.Equal(vbCrLf & line1 & " " & line2 & vbCrLf, File.ReadAllText(book, Encoding.Default))
        Assert.Equal(original, File.ReadAllBytes(Path.Combine(Path.GetDirectoryName(book), "book_original.txt")))
    End Sub

    <Fact>
    Public Sub BreakRulesFollowTheSettings()
        Dim form As Form1 = Narrow()
        Assert.Equal(vbCrLf & A & vbCrLf & "gg" & vbCrLf & B & vbCrLf, NormalizeText(form, A & vbLf & "gg" & vbLf & B))
        Dim numbered As String = A & vbLf & "1. item one" & vbLf & B
        Assert.Equal(vbCrLf & A & vbCrLf & "1. item one" & vbCrLf & B & vbCrLf, NormalizeText(form, numbered))
        Dim indented As String = A & vbLf & "  indented x" & vbLf & B
        ' An indented line starts a new line only while CheckBoxAbz is on. The line after it is
        ' still joined with a space.
        Assert.Equal(vbCrLf & A & vbCrLf & "  indented x " & B & vbCrLf, NormalizeText(form, indented))
        form.CheckBoxNumCol.Checked = False
        form.CheckBoxAbz.Checked = False
        Assert.Equal(vbCrLf & A & " 1. item one " & B & vbCrLf, NormalizeText(form, numbered))
        Assert.Equal(vbCrLf & A & "  indented x " & B & vbCrLf, NormalizeText(form, indented))
        ' A run of four line feeds leaves one blank line. Trim is used because the blank lines may
        ' carry spaces.
        Dim blankRun As String() = NormalizeText(form, A & vbLf & vbLf & vbLf & vbLf & B).Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal({"", A, "", B, ""}, Array.ConvertAll(blankRun, Function(s) s.Trim()))
    End Sub

    <Fact>
    Public Sub ConvertsDosToWin1251()
        Dim form As New Form1
        form.ComboBoxCod.Text = "DOS"
        form.ComboBoxCodOut.Text = "Win-1251"
        Dim book As String = Normalize(form, Encoding.GetEncoding(866).GetBytes("Привет, мир"))
        Assert.Equal(vbCrLf & "Привет, мир" & vbCrLf, File.ReadAllText(book, Encoding.GetEncoding(1251)))
    End Sub

    <Fact>
    Public Sub ReplacesAnOlderBackup()
        Dim form As Form1 = Narrow()
        Dim book As String = Normalize(form, Encoding.Default.GetBytes(A & vbLf & B))
        Dim result As Byte() = File.ReadAllBytes(book)
        ' A second run saves the first run's output as the backup, replacing the earlier one.
        form.agnt(book)
        Assert.Equal(result, File.ReadAllBytes(Path.Combine(Path.GetDirectoryName(book), "book_original.txt")))
    End Sub

    <Fact>
    Public Sub SliderSetsHowManyBlankLinesEndTheFile()
        ' 21 line feeds give 20 blank lines. At the slider's initial value the text after them is
        ' dropped, and at 50 it is kept.
        Dim text As String = A & New String(CChar(vbLf), 21) & "tail"
        Dim form As Form1 = Narrow()
        Assert.DoesNotContain("tail", NormalizeText(form, text))
        form.TrackBarLim.Value = 50
        Assert.Contains("tail", NormalizeText(form, text))
        ' A single 40000-character line must survive whole.
        Dim longLine As New String("a"c, 40000)
        Assert.Contains(longLine, NormalizeText(form, longLine))
    End Sub

End Class
