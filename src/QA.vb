' A query editor form that sends query text and typed parameters to the host application's ODBC
' recordset object and shows what comes back. The constructor builds and runs a small helper
' script module (EM) in the host, and the run, parameter and result handlers then call it to
' convert values to text, ask for input, and turn documents into stored strings and back. Every
' edit to the query text rebuilds it as RTF with keywords coloured. A table result is not copied
' into the list: the list runs in virtual mode and reads each row from VT when it is drawn.
Option Compare Text
Option Explicit On
''' <summary>
''' Конструктор запросов к данным 1С
''' </summary>
Partial Public Class QA

    ''' <summary>
    ''' obj1C is the host application object that every other object is created from. EM is the
    ''' compiled helper module. VT holds the last query result, which RetrieveVirtualItem keeps
    ''' reading after the query has run.
    ''' </summary>
    Dim obj1C, EM, VT As Object
    'Элемент VirtualMode
    Private ItemIndex As Integer
    Private Item As ListViewItem
    Public Sub New(ByVal obj As Object, ByVal QueryText As String)
        InitializeComponent()
        AddHandler Me.qryText.TextChanged, AddressOf Me.qryText_TextChanged
        obj1C = obj
        qryText.Text = QueryText
        ' Called directly so the starting text is coloured without waiting for an edit. It does
        ' not use EM, so it can run before EM exists.
        qryText_TextChanged(qryText, New EventArgs)
        ' The script defines the helpers this form calls: Str, VarTypeStr, Doc2IdStr, IdStr2Doc
        ' and GetVal. Its last statement creates mdw, which the two document-conversion functions
        ' need.
        EM = obj1C.CreateObject("ExecuteModule")
        EM.AssignSource("Var mdw;" & vbCrLf & _
            "Function Str(О) Return String(О); EndFunction" & vbCrLf & _
            "Function VT2Str(VT)" & vbCrLf & _
            "    NewVT = CreateObject(""ТаблицаЗначений"");" & vbCrLf & _
            "    For I = 1 To VT.ColumnCount() Do" & vbCrLf & _
            "        NewVT.NewColumn(VT.GetColumnParameters(I), ""Строка"");" & vbCrLf & _
            "    EndDo;" & vbCrLf & _
            "    NewVT.LinesCnt(VT.LinesCnt());" & vbCrLf & _
            "    For I = 1 To VT.LinesCnt() Do" & vbCrLf & _
            "        For J = 1 To VT.ColumnCount() Do" & vbCrLf & _
            "            NewVT.SetValue(I, J, String(VT.GetValue(I, J)));" & vbCrLf & _
            "        EndDo;" & vbCrLf & _
            "    EndDo;" & vbCrLf & _
            "    Return NewVT;" & vbCrLf & _
            "EndFunction" & vbCrLf & _
            "Function VarTypeStr(О) Return ValueTypeStr(О); EndFunction" & vbCrLf & _
            "Function Doc2IdStr(O) Return mdw.ValueToDBString(O.CurrentDocument()); EndFunction" & vbCrLf & _
            "Function IdStr2Doc(t, s) Return mdw.ValueFromDBString(t, s); EndFunction" & vbCrLf & _
            "Function GetVal(t)" & vbCrLf & _
            "    retVal = """";" & vbCrLf & _
            "    If t = ""Строка"" Then" & vbCrLf & _
            "        InputString(retVal, ""Введите строку"", 80);" & vbCrLf & _
            "        retVal = TrimAll(retVal);" & vbCrLf & _
            "    ElsIf t = ""Число"" Then" & vbCrLf & _
            "        InputNumeric(retVal, ""Введите число"", 19, 5);" & vbCrLf & _
            "    ElsIf t = ""Дата"" Then" & vbCrLf & _
            "        InputDate(retVal, ""Введите дату"");" & vbCrLf & _
            "    EndIf;" & vbCrLf & _
            "    Return retVal;" & vbCrLf & _
            "EndFunction" & vbCrLf & _
            "mdw = CreateObject(""MetaDataWork"");" & vbCrLf & _
            vbCrLf)
        EM.Compile()
        ' Execute runs the module body, which assigns mdw. Without it, Doc2IdStr and IdStr2Doc
        ' would work on an empty variable.
        EM.Execute()
    End Sub
    Private Sub QA_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Drops the references to the host objects when the form closes.
        VT = Nothing
        EM = Nothing
        obj1C = Nothing
    End Sub
    ''' <summary>
    ''' Each Params row holds the name in Text, the type in SubItems(1), the stored value in
    ''' SubItems(2) and the shown value in SubItems(3). A row whose value is blank is skipped, so no
    ''' parameter is set for it.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim p As ListViewItem
        Dim q As Object
        q = obj1C.CreateObject("ODBCRecordset")
        For Each p In Params.Items()
            If Trim(p.SubItems(2).Text) <> "" Then
                ' "Документ." is 9 characters long, so any document type such as "Документ.X"
                ' matches. Its stored string is turned back into a document object by IdStr2Doc.
                If Microsoft.VisualBasic.Left(p.SubItems(1).Text, 9) = "Документ." Then
                    q.SetTextParam(p.Text, EM.IdStr2Doc(p.SubItems(1).Text, p.SubItems(2).Text))
                ElseIf p.SubItems(1).Text = "Число" Then
                    ' Parsing uses the current culture's number and date formats.
                    q.SetTextParam(p.Text, Double.Parse(p.SubItems(2).Text))
                ElseIf p.SubItems(1).Text = "Дата" Then
                    q.SetTextParam(p.Text, Date.Parse(p.SubItems(2).Text))
                Else
                    q.SetTextParam(p.Text, p.SubItems(2).Text)
                End If
            End If
        Next
        With Result
            .VirtualListSize = 0
            ' Clears the row cache so a row from the previous result is never served for the new
            ' one.
            ItemIndex = -1
            .VirtualMode = False
            .Clear()
            Try
                ' ExecuteStatement returns either a value table or a number; the Select Case below
                ' tells them apart by the host type name.
                VT = q.ExecuteStatement(qryText.Text)

                Select Case EM.VarTypeStr(VT)
                    Case "ТаблицаЗначений"
                        With .Columns
                            Dim Indx As Integer
                            For Indx = 1 To VT.ColumnCount()
                                .Add(VT.GetColumnParameters(Indx))
                            Next
                        End With
                        ' Virtual mode is switched on only after the columns exist. Rows are then
                        ' requested on demand, for example 250 table lines give indices 0 to 249.
                        .VirtualMode = True
                        .VirtualListSize = VT.LinesCnt()
                    Case "Число"
                        .Columns.Add("Обработано строк")
                        ' A numeric result is shown as one row with one column.
                        .Items.Add(EM.Str(VT))
                    Case Else
                        ' Объект 1С
                End Select
            Catch
                ' Any failure replaces the result with one "Результат" column holding the
                ' recordset's last error text.
                .VirtualListSize = 0
                .VirtualMode = False
                .Clear()
                .Columns.Add("Результат")
                .Items.Add(q.GetLastError())
            End Try
        End With

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        qryText.Text = ""
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' A new row starts with type "Строка" and empty value and display columns, so it is
        ' skipped at run time until a value is given.
        Dim lvi As ListViewItem = Params.Items.Add("pName")
        lvi.SubItems.Add("Строка")
        lvi.SubItems.Add("")
        lvi.SubItems.Add("")

    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Params.Items.Remove(Params.FocusedItem)
    End Sub
    ''' <summary>
    ''' Opens a temporary list box under the focused row. It offers the three basic types plus one
    ''' entry per document kind; MetaDt.Документ, read without an index, serves as the loop's upper
    ''' bound.
    ''' </summary>
    Private Sub Params_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Params.MouseDoubleClick
        Dim Indx As Integer
        Dim lb As New ListBox
        lb.Size = New Size(Params.Width, 100)
        lb.Location = New Point(0, Params.Top + Params.FocusedItem.Position.Y + Params.FocusedItem.Font.Height)
        Me.SplitContainer2.Panel2.Controls.Add(lb)
        AddHandler lb.Click, AddressOf Me.lb_Click
        lb.BeginUpdate()
        lb.Items.Add("Число")
        lb.Items.Add("Дата")
        lb.Items.Add("Строка")
        Dim MetaDt As Object = obj1C.MetaData()
        For Indx = 1 To MetaDt.Документ
            lb.Items.Add("Документ." & MetaDt.Документ(Indx).Идентификатор)
        Next
        lb.EndUpdate()
        ' FindStringExact returns -1 when the current type is not in the list, and that leaves
        ' nothing selected.
        lb.SelectedIndex = lb.FindStringExact(Params.FocusedItem.SubItems(1).Text)
        lb.BringToFront()
        lb.Focus()
        lb.Select()
    End Sub
    Private Sub lb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lb As ListBox = CType(sender, ListBox)
        Dim oldType As String = Params.FocusedItem.SubItems(1).Text
        ' The type is set before the value prompt so that the prompt and the document creation
        ' below use the new type.
        Params.FocusedItem.SubItems(1).Text = lb.Text
        RemoveHandler lb.Click, AddressOf Me.lb_Click
        Me.SplitContainer2.Panel2.Controls.Remove(lb)
        lb.Dispose()
        Dim mdw As Object = obj1C.CreateObject("MetaDataWork")
        If Microsoft.VisualBasic.Left(Params.FocusedItem.SubItems(1).Text, 9) = "Документ." Then
            Dim doc As Object = obj1C.CreateObject(Params.FocusedItem.SubItems(1).Text)
            ' The value and representation change only when Choose returns 1. Otherwise the old
            ' type, value and representation are kept.
            If doc.Choose("Выберите документ", "") = 1 Then
                ' The stored column gets the database string that IdStr2Doc can later turn back
                ' into the document; the shown column gets its text form.
                Params.FocusedItem.SubItems(2).Text = EM.Doc2IdStr(doc)
                Params.FocusedItem.SubItems(3).Text = EM.Str(doc)
            Else
                Params.FocusedItem.SubItems(1).Text = oldType
            End If
        Else
            ' GetVal shows the host's input dialog for the chosen type, and the answer fills both
            ' the value and shown columns.
            Dim val As Object = EM.GetVal(Params.FocusedItem.SubItems(1).Text)
            Params.FocusedItem.SubItems(2).Text = val
            Params.FocusedItem.SubItems(3).Text = val
        End If
    End Sub

    ''' <summary>
    ''' A keyword that touches one of these characters is taken to be part of a longer word and is
    ''' not coloured.
    ''' </summary>
    Private Function ToSkip(ByVal c As Char) As Boolean
        ToSkip = Char.IsLetterOrDigit(c)
        If Not ToSkip Then ToSkip = (c = "$"c)
        If Not ToSkip Then ToSkip = (c = ":"c)
    End Function

    ''' <summary>
    ''' InStr gives 1-based positions, so txt(p - 2) is the character before the match and txt(p +
    ''' KeyWord.Length - 1) the one after. For example, in "XSELECT" the match is at p=2 and
    ''' txt(0)='X', so it is skipped. txt and uct receive the same insertions so their positions
    ''' stay aligned.
    ''' </summary>
    Private Sub ColorWord(ByRef txt As String, ByRef uct As String, ByVal KeyWord As String)
        Dim skip As Boolean
        Dim p As Integer = InStr(uct, KeyWord, CompareMethod.Text)
        While p > 0
            skip = False
            If p > 1 Then skip = ToSkip(txt(p - 2))
            ' A keyword already coloured inside a longer one, as UNION in UNION ALL, stays as it is.
            If p > 5 AndAlso Not skip Then skip = (Mid(txt, p - 5, 5) = "\cf1 ")
            If skip Then
                p += 1
            Else
                If (p + KeyWord.Length - 1) < txt.Length Then skip = ToSkip(txt(p + KeyWord.Length - 1))
                If skip Then
                    p += 1
                Else
                    ' The keyword is written in upper case from KeyWord, so "select a" becomes
                    ' "\cf1 SELECT\cf0  a".
                    txt = txt.Substring(0, p - 1) + "\cf1 " + KeyWord + "\cf0 " + txt.Substring(p + KeyWord.Length - 1)
                    uct = uct.Substring(0, p - 1) + "\cf1 " + KeyWord + "\cf0 " + uct.Substring(p + KeyWord.Length - 1)
                    ' After the insert the keyword starts at p+5. Searching from p+6 starts inside
                    ' it, so the same match is not found again.
                    p += 6
                End If
            End If
            p = InStr(p, uct, KeyWord, CompareMethod.Text)
        End While
    End Sub
    Private Sub qryText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Unhooked so that assigning Rtf does not call this handler again. The caret position is
        ' saved because replacing the RTF moves it.
        RemoveHandler Me.qryText.TextChanged, AddressOf Me.qryText_TextChanged
        Dim selst As Integer = qryText.SelectionStart
        Dim rtf As String = "{\rtf1\ansi\ansicpg1251\deff0{\fonttbl{\f0\fnil\fcharset204{\*\fname Courier New;}Courier New CYR;}}" & vbCrLf & _
            "{\colortbl ;\red0\green0\blue255;}" & vbCrLf & _
            "\viewkind4\uc1\pard\lang1049\f0\fs17 "
        Dim ct As String = qryText.Text
        ' Backslashes are escaped first, so the backslashes added for braces are not doubled.
        ' Every line feed gets a \par.
        ct = ct.Replace("\", "\\").Replace("{", "\{").Replace("}", "\}").Replace(vbLf, vbLf & "\par ")
        Dim uct As String = UCase(ct)
        ColorWord(ct, uct, "SELECT")
        ColorWord(ct, uct, "FROM")
        ColorWord(ct, uct, "WHERE")
        ColorWord(ct, uct, "GROUP BY")
        ColorWord(ct, uct, "HAVING")
        ColorWord(ct, uct, "ORDER BY")
        ' UNION ALL must come before UNION: the "\cf1 " check in ColorWord then stops UNION from
        ' being coloured again inside it.
        ColorWord(ct, uct, "UNION ALL")
        ColorWord(ct, uct, "UNION")
        rtf += ct + vbLf & "\par }"
        Me.qryText.Rtf = rtf
        ' SelectionStart counts plain-text characters, which the colouring does not change, so the
        ' caret returns to the same place.
        qryText.SelectionStart = selst
        AddHandler Me.qryText.TextChanged, AddressOf Me.qryText_TextChanged
    End Sub
    Private Sub ToolStripButton11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        qryText.Paste()
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        qryText.Copy()
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        qryText.Cut()
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        Dim saveFileDialog1 As New SaveFileDialog()

        saveFileDialog1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = True

        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim myStream As System.IO.Stream
            myStream = saveFileDialog1.OpenFile()
            If (myStream IsNot Nothing) Then
                Dim objWriter As New System.IO.StreamWriter(myStream)
                ' Writes the plain text, without the RTF colouring.
                objWriter.Write(qryText.Text)
                objWriter.Close()
                myStream.Close()
            End If
        End If
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Dim openFileDialog1 As New OpenFileDialog()

        openFileDialog1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim myStream As System.IO.Stream
            myStream = openFileDialog1.OpenFile()
            If (myStream IsNot Nothing) Then
                Dim objReader As New System.IO.StreamReader(myStream)
                ' Setting Text raises TextChanged, so the loaded query is coloured.
                qryText.Text = objReader.ReadToEnd
                objReader.Close()
                myStream.Close()
            End If
        End If

    End Sub
    ''' <summary>
    ''' The list passes 0-based indices, while the host table counts rows and columns from 1; index
    ''' 0 therefore reads row 1. The first column becomes the item text and the remaining columns
    ''' become subitems.
    ''' </summary>
    Private Sub Result_RetrieveVirtualItem(ByVal sender As Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs) Handles Result.RetrieveVirtualItem
        If e.ItemIndex = ItemIndex Then
            e.Item = Item
        Else
            ItemIndex = e.ItemIndex
            Dim row As Integer = ItemIndex + 1
            Dim column As Integer
            Item = New ListViewItem(EM.Str(VT.GetValue(row, 1)).ToString())
            With Item
                For column = 2 To VT.ColumnCount()
                    .SubItems.Add(EM.Str(VT.GetValue(row, column)))
                Next
            End With
            e.Item = Item
        End If
    End Sub

End Class
