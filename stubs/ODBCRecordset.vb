' Stand-in for the host's ODBCRecordset add-in and its value table: hands the SQL to SQLite on the
' application object's database file.
Public Class ODBCRecordset
    Private ReadOnly App As Enterprise
    Private ReadOnly Params As New Dictionary(Of String, Object)
    Private LastError As String = ""

    Friend Sub New(ByVal app As Enterprise)
        Me.App = app
    End Sub

    Public Sub SetTextParam(ByVal name As String, ByVal value As Object)
        Params(name) = value
    End Sub

    ''' <summary>Runs the statement with the kept values bound to :name. Gives a value table for
    ''' a statement that returns columns, else the number of rows changed.</summary>
    Public Function ExecuteStatement(ByVal text As String) As Object
        Try
            Using c As SqliteConnection = App.Connect(), cmd As New SqliteCommand(text, c)
                For Each p As KeyValuePair(Of String, Object) In Params
                    Dim value As Object = p.Value
                    If TypeOf value Is Date Then value = CDate(value).ToString("yyyy-MM-dd")
                    If TypeOf value Is Document Then value = CType(value, Document).IdDoc
                    cmd.Parameters.AddWithValue(":" & p.Key, value)
                Next
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    If r.FieldCount > 0 Then Return New ValueTable(r)
                    r.Close()
                    Return r.RecordsAffected
                End Using
            End Using
        Catch ex As Exception
            LastError = ex.Message
            Throw
        End Try
    End Function

    Public Function GetLastError() As String
        Return LastError
    End Function
End Class

''' <summary>A read result: named columns and rows, both 1-based.</summary>
Public Class ValueTable
    Private ReadOnly Columns As New List(Of String)
    Private ReadOnly Rows As New List(Of Object())

    Friend Sub New(ByVal r As SqliteDataReader)
        For i As Integer = 0 To r.FieldCount - 1
            Columns.Add(r.GetName(i))
        Next
        While r.Read()
            Dim row(r.FieldCount - 1) As Object
            r.GetValues(row)
            Rows.Add(row)
        End While
    End Sub

    Public Function ColumnCount() As Integer
        Return Columns.Count
    End Function

    Public Function GetColumnParameters(ByVal column As Integer) As String
        Return Columns(column - 1)
    End Function

    Public Function LinesCnt() As Integer
        Return Rows.Count
    End Function

    Public Function GetValue(ByVal row As Integer, ByVal column As Integer) As Object
        Return Rows(row - 1)(column - 1)
    End Function
End Class
