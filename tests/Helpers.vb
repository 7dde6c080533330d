' Opens QA as the host does, over a fresh copy of the sample database, and answers its modal
' dialogs from a Timer, as a user would.

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Helpers
    Function OpenQA(ByVal text As String) As QA
        Dim path As String = IO.Path.GetTempFileName()
        Using c As New SqliteConnection("Data Source=" & path), cmd As New SqliteCommand(IO.File.ReadAllText("demo.sql"), c)
            c.Open()
            cmd.ExecuteNonQuery()
        End Using
        Dim f As New QA(New Enterprise(path), text)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>On the next dialog that opens over QA, puts text into its field (or chooses it in
    ''' its list) and presses the button.</summary>
    Sub Answer(ByVal text As String, ByVal button As String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim dialog As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                               If TypeOf dialog Is QA Then Return
                               t.Stop()
                               Dim field As Control = dialog.Controls.Cast(Of Control).First(Function(c) TypeOf c Is TextBox OrElse TypeOf c Is ListBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown))
                               field.Text = text
                               dialog.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Raises a control's event as the user's mouse would.</summary>
    Sub Raise(ByVal c As Control, ByVal handler As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>The list's columns, then its rows, one line each, cells joined by "|".</summary>
    Function Shown(ByVal lv As ListView) As String
        Dim lines As New List(Of String) From {String.Join("|", lv.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text))}
        For i As Integer = 0 To If(lv.VirtualMode, lv.VirtualListSize, lv.Items.Count) - 1
            lines.Add(String.Join("|", lv.Items(i).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
        Next
        Return String.Join(vbLf, lines)
    End Function

    Function Run(ByVal f As QA) As String
        f.ToolStripButton1.PerformClick()
        Return Shown(f.Result)
    End Function
End Module
