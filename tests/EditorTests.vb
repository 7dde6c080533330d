''' <summary>
''' Drives QA's editor through its query box and toolbar buttons; each test opens a fresh form with
''' OpenQA and closes it at the end. The tests check that the given text appears in the box and that
''' the form's module answers Str and Doc2IdStr. They also check that only whole keywords turn blue
''' after a text change, that the clipboard buttons act on the selection, and that saving and
''' opening round-trip a temp file, with the file dialogs answered by Answer.
''' </summary>
Public Class EditorTests
    ''' <summary>Whether the keyword, found where it is followed by after, is shown in blue.</summary>
    Private Shared Function Blue(ByVal f As QA, ByVal keyword As String, Optional ByVal after As String = "") As Boolean
        ' Searches for keyword followed by after but selects only the keyword. For example, "FROM"
        ' with " t" skips the FROM inside "FROMx". The search is case-sensitive.
        f.qryText.Select(f.qryText.Text.IndexOf(keyword & after), keyword.Length)
        ' Colours are compared by ARGB because Color equality also compares whether the colour is
        ' a named one.
        Return f.qryText.SelectionColor.ToArgb() = Color.Blue.ToArgb()
    End Function

    <Fact>
    Sub OpenShowsTextAndRunsModule()
        Dim f As QA = OpenQA("SELECT a FROM t")
        Assert.Equal("SELECT a FROM t", f.qryText.Text.TrimEnd())
        ' EM is private, so it is read by reflection; em is typed Object so Str and Doc2IdStr bind
        ' late.
        Dim em As Object = GetType(QA).GetField("EM", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
        Assert.Equal("2.5", em.Str(2.5))
        ' Creating a document object opens no database, so an Enterprise with an empty path is
        ' enough here.
        Dim doc As Document = New Enterprise("").CreateObject("Документ.Счет")
        doc.IdDoc = "7"
        Assert.Equal("7", em.Doc2IdStr(doc))
        f.Close()
    End Sub

    <Fact>
    Sub KeywordsAreColouredOnEachChange()
        Dim f As QA = OpenQA("")
        ' The case-sensitive search makes Blue(f, "SELECT") test the uppercase SELECT after UNION
        ' ALL, not the lowercase one at the start.
        f.qryText.Text = "select FROMx, $where, :having FROM t GROUP BY a ORDER BY b UNION ALL SELECT c UNION SELECT d"
        Assert.True(Blue(f, "SELECT"))
        Assert.False(Blue(f, "FROMx"))
        Assert.False(Blue(f, "where"))
        Assert.False(Blue(f, "having"))
        Assert.True(Blue(f, "FROM", " t"))
        Assert.True(Blue(f, "GROUP BY"))
        Assert.True(Blue(f, "ORDER BY"))
        Assert.True(Blue(f, "UNION ALL"))
        ' Pairing with " SELECT d" reaches the second UNION, the one not followed by ALL.
        Assert.True(Blue(f, "UNION", " SELECT d"))
        f.Close()
    End Sub

    <Fact>
    Sub ClearCutCopyPaste()
        Dim f As QA = OpenQA("SELECT a")
        f.qryText.Select(0, 6)
        ' ToolStripButton10 copies: only the clipboard changes.
        f.ToolStripButton10.PerformClick()
        Assert.Equal("SELECT", Clipboard.GetText())
        ' ToolStripButton2 clears the whole text, not just the selection.
        f.ToolStripButton2.PerformClick()
        Assert.Equal("", f.qryText.Text.TrimEnd())
        f.ToolStripButton11.PerformClick()
        Assert.Equal("SELECT", f.qryText.Text.TrimEnd())
        f.qryText.Select(0, 3)
        f.ToolStripButton9.PerformClick()
        Assert.Equal("SEL", Clipboard.GetText())
        Assert.Equal("ECT", f.qryText.Text.TrimEnd())
        f.Close()
    End Sub

    <Fact>
    Sub SaveAndOpenFile()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        Dim f As QA = OpenQA("SELECT 1 FROM t")
        ' Answer is armed first because the click blocks in the modal dialog, and the timer fires
        ' inside that dialog's message loop.
        Answer(path, "Save")
        f.ToolStripButton7.PerformClick()
        Assert.Equal("SELECT 1 FROM t", IO.File.ReadAllText(path).TrimEnd())
        IO.File.WriteAllText(path, "SELECT 2")
        Answer(path, "Open")
        f.ToolStripButton6.PerformClick()
        Assert.Equal("SELECT 2", f.qryText.Text.TrimEnd())
        f.Close()
    End Sub
End Class
