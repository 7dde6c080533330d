''' <summary>
''' Runs the query with ToolStripButton1 and reads the Result list through Shown. Each test works on
''' its own fresh copy of the sample database, so changes do not leak between tests. The tests check
''' three layouts: a SELECT gives its column names and rows, a change gives the one column
''' Обработано строк with the count, and a failure gives the column Результат holding SQLite's
''' message.
''' </summary>
Public Class RunTests
    <Fact>
    Sub SelectFillsResult()
        Dim f As QA = OpenQA("SELECT ITEM, QTY * PRICE AS SUM, NULL AS NOTE FROM DocLines WHERE IDDOC = '1' ORDER BY LINENO")
        ' The NULL column comes out as an empty cell.
        Assert.Equal("ITEM|SUM|NOTE" & vbLf & "Стол|3001|" & vbLf & "Стул|3360|", Run(f))
        f.Close()
    End Sub

    <Fact>
    Sub ChangeShowsRowCount()
        Dim f As QA = OpenQA("UPDATE DocLines SET QTY = QTY + 1 WHERE LINENO = 2")
        ' Two rows have LINENO = 2, so two rows are counted.
        Assert.Equal("Обработано строк" & vbLf & "2", Run(f))
        f.Close()
    End Sub

    <Fact>
    Sub FaultShowsError()
        Dim f As QA = OpenQA("SELECT * FROM Missing")
        Dim shown As String = Run(f)
        Assert.StartsWith("Результат" & vbLf, shown)
        Assert.Contains("no such table: Missing", shown)
        f.Close()
    End Sub

    <Fact>
    Sub ParametersWithValuesArePassed()
        Dim f As QA = OpenQA("SELECT :n + 1, :d, :s")
        ' Cells are filled directly, which skips the type and value dialogs.
        For Each p As String() In {New String() {"n", "Число", "41"}, New String() {"d", "Дата", New Date(2026, 12, 1).ToString()}, New String() {"s", "Строка", "x"}}
            f.ToolStripButton3.PerformClick()
            Dim item As ListViewItem = f.Params.Items(f.Params.Items.Count - 1)
            item.Text = p(0)
            item.SubItems(1).Text = p(1)
            item.SubItems(2).Text = p(2)
        Next
        ' Column headers are the expression texts, and 41 + 1 is computed by SQLite.
        Assert.Equal(":n + 1|:d|:s" & vbLf & "42|2026-12-01|x", Run(f))
        ' A parameter with an empty value is left unbound, which SQLite refuses.
        f.Params.Items(2).SubItems(2).Text = " "
        Assert.Contains("Insufficient parameters", Run(f))
        f.Close()
    End Sub
End Class
