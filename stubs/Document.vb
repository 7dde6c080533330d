' Stand-in for the host's document object, "Документ.<kind>": a row of the journal
' _1SJOURN(IDDOC, IDDOCDEF, DOCNO, DOCDATE), chosen in a small modal list.
Public Class Document
    Private ReadOnly App As Enterprise
    Public ReadOnly Kind As String
    Public IdDoc, DocNo, DocDate As String

    Friend Sub New(ByVal app As Enterprise, ByVal kind As String)
        Me.App = app
        Me.Kind = kind
    End Sub

    ''' <summary>The documents of this kind, or the one with the given IDDOC.</summary>
    Friend Function Find(Optional ByVal idDoc As String = Nothing) As List(Of Document)
        Dim docs As New List(Of Document)
        Using c As SqliteConnection = App.Connect(), cmd As New SqliteCommand("SELECT IDDOC, DOCNO, DOCDATE FROM _1SJOURN WHERE IDDOCDEF = :kind AND IFNULL(:id, IDDOC) = IDDOC ORDER BY DOCDATE, DOCNO", c)
            cmd.Parameters.AddWithValue(":kind", Kind)
            cmd.Parameters.AddWithValue(":id", If(idDoc, CObj(DBNull.Value)))
            Using r As SqliteDataReader = cmd.ExecuteReader()
                While r.Read()
                    docs.Add(New Document(App, Kind) With {.IdDoc = r(0).ToString(), .DocNo = r(1).ToString(), .DocDate = r(2).ToString()})
                End While
            End Using
        End Using
        Return docs
    End Function

    ''' <summary>Shows the documents of this kind; returns 1 when one is chosen with OK, else 0.</summary>
    Public Function Choose(ByVal title As String, ByVal mode As String) As Integer
        Using f As New Form, lb As New ListBox, ok As New Button, cancel As New Button
            f.Text = title
            lb.Dock = DockStyle.Fill
            lb.Items.AddRange(Find().ToArray())
            ok.Text = "OK"
            ok.DialogResult = DialogResult.OK
            ok.Dock = DockStyle.Bottom
            cancel.Text = "Отмена"
            cancel.DialogResult = DialogResult.Cancel
            cancel.Dock = DockStyle.Bottom
            f.Controls.AddRange(New Control() {lb, ok, cancel})
            f.AcceptButton = ok
            f.CancelButton = cancel
            If f.ShowDialog() <> DialogResult.OK OrElse lb.SelectedItem Is Nothing Then Return 0
            Dim chosen As Document = lb.SelectedItem
            IdDoc = chosen.IdDoc
            DocNo = chosen.DocNo
            DocDate = chosen.DocDate
        End Using
        Return 1
    End Function

    Public Function CurrentDocument() As Document
        Return Me
    End Function

    ''' <summary>The presentation: kind, number and date.</summary>
    Public Overrides Function ToString() As String
        Return Kind & " " & DocNo & " от " & DocDate
    End Function
End Class
