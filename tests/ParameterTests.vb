''' <summary>
''' Drives QA's parameter list, whose columns are name, type, value and presentation. ChooseType
''' opens the type list in SplitContainer2's second panel with a raised double-click and then clicks
''' a type in it. Picking a type opens a modal value dialog, so each call is preceded by an Answer.
''' The tests cover adding, renaming and removing parameters, how typed values are shown and passed
''' to SQLite, and that a chosen document binds its IDDOC.
''' </summary>
Public Class ParameterTests
    ''' <summary>Double-clicks the parameter and clicks the type in the list that opens; returns the types listed.</summary>
    Private Shared Function ChooseType(ByVal f As QA, ByVal index As Integer, ByVal type As String) As String
        ' The row to edit is marked by focus before the double-click is raised.
        f.Params.Items(index).Focused = True
        Raise(f.Params, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 10, 10, 0))
        ' Single fails unless the panel holds exactly one ListBox.
        Dim lb As ListBox = f.SplitContainer2.Panel2.Controls.OfType(Of ListBox).Single()
        Dim types As String = String.Join(",", lb.Items.Cast(Of String))
        ' Setting a ListBox's Text selects the item with that text, which the raised click then
        ' acts on.
        lb.Text = type
        Raise(lb, "OnClick", EventArgs.Empty)
        Return types
    End Function

    <Fact>
    Sub AddRenameRemove()
        Dim f As QA = OpenQA("")
        f.ToolStripButton3.PerformClick()
        f.ToolStripButton3.PerformClick()
        ' ToolStripButton3 adds a row named pName of type Строка with an empty value; adding twice
        ' gives duplicate names.
        Assert.Equal("Название|Тип|Значение|Представление" & vbLf & "pName|Строка||" & vbLf & "pName|Строка||", Shown(f.Params))
        f.Params.Items(1).BeginEdit()
        ' The label's edit box has the focus: type the new name and press Enter.
        Dim box As Control = f
        ' Follows ActiveControl down to the first control that is not a container, which is the
        ' label's edit box.
        While TypeOf box Is ContainerControl
            box = CType(box, ContainerControl).ActiveControl
        End While
        box.Text = "qty"
        Raise(box, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("qty", f.Params.Items(1).Text)
        f.Params.Items(0).Focused = True
        ' ToolStripButton5 removes the focused row, so only the renamed second row is left.
        f.ToolStripButton5.PerformClick()
        Assert.Equal("Название|Тип|Значение|Представление" & vbLf & "qty|Строка||", Shown(f.Params))
        f.Close()
    End Sub

    <Fact>
    Sub TypedValuesAreShownAndRun()
        Dim f As QA = OpenQA("SELECT :pName")
        f.ToolStripButton3.PerformClick()
        Answer((12.5).ToString(), "OK")
        ' After the three plain types comes one Документ entry per kind in the journal, ordered by
        ' IDDOCDEF.
        Assert.Equal("Число,Дата,Строка,Документ.Накладная,Документ.Счет", ChooseType(f, 0, "Число"))
        ' The shown value uses the current culture's decimal separator, while the query result
        ' prints "12.5".
        Assert.Equal("pName|Число|" & (12.5).ToString() & "|" & (12.5).ToString(), Shown(f.Params).Split(vbLf)(1))
        Assert.Equal("12.5", Run(f).Split(vbLf)(1))
        Answer("2026-12-01", "OK")
        ChooseType(f, 0, "Дата")
        ' The date is shown in the current culture, but ODBCRecordset binds it as yyyy-MM-dd.
        Assert.Equal(CStr(New Date(2026, 12, 1)), f.Params.Items(0).SubItems(3).Text)
        Assert.Equal("2026-12-01", Run(f).Split(vbLf)(1))
        ' GetVal trims the input, so "  Стол " is stored as "Стол".
        Answer("  Стол ", "OK")
        ChooseType(f, 0, "Строка")
        Assert.Equal("pName|Строка|Стол|Стол", Shown(f.Params).Split(vbLf)(1))
        Assert.Equal("Стол", Run(f).Split(vbLf)(1))
        ' Cancelling the document chooser keeps the old type with its value.
        Answer("", "Отмена")
        ChooseType(f, 0, "Документ.Счет")
        Assert.Equal("pName|Строка|Стол|Стол", Shown(f.Params).Split(vbLf)(1))
        Assert.Equal("Стол", Run(f).Split(vbLf)(1))
        f.Close()
    End Sub

    <Fact>
    Sub ChosenDocumentFiltersQuery()
        Dim f As QA = OpenQA("SELECT ITEM FROM DocLines WHERE IDDOC = :pName ORDER BY LINENO")
        f.ToolStripButton3.PerformClick()
        ' Answer sets the list's text to the document's ToString, kind, number and date, which
        ' selects that document.
        Answer("Накладная 00002 от 2026-11-20", "OK")
        ChooseType(f, 0, "Документ.Накладная")
        ' The value column holds the document's IDDOC, and the presentation column its ToString.
        Assert.Equal("pName|Документ.Накладная|4|Накладная 00002 от 2026-11-20", Shown(f.Params).Split(vbLf)(1))
        Assert.Equal("ITEM" & vbLf & "Стул" & vbLf & "Полка", Run(f))
        Answer("Накладная 00001 от 2026-11-10", "Отмена")
        ChooseType(f, 0, "Документ.Накладная")
        ' Cancelling keeps the previously chosen document.
        Assert.Equal("pName|Документ.Накладная|4|Накладная 00002 от 2026-11-20", Shown(f.Params).Split(vbLf)(1))
        f.Close()
    End Sub
End Class
