' Stand-in for the host program, 1C:Enterprise, and for its application object, metadata and
' MetaDataWork add-in, over a SQLite database file. Documents live in the journal _1SJOURN.
Module Program
    <STAThread>
    Sub Main(ByVal args() As String)
        Dim qa As New FormsNet.QA(New Enterprise(args(0)), If(args.Length > 1, args(1), ""))
        ' Under Mono the main toolbar's buttons answer clicks where they are drawn only once it is
        ' laid out again after the form is shown.
        AddHandler qa.Shown, Sub() qa.Controls.Find("ToolStrip1", True)(0).PerformLayout()
        Application.Run(qa)
    End Sub
End Module

''' <summary>The application object that the host hands to QA.</summary>
Public Class Enterprise
    Public ReadOnly DbPath As String

    Public Sub New(ByVal dbPath As String)
        Me.DbPath = dbPath
    End Sub

    Public Function CreateObject(ByVal name As String) As Object
        Select Case name
            Case "ExecuteModule" : Return New ExecuteModule(Me)
            Case "ODBCRecordset" : Return New ODBCRecordset(Me)
            Case "MetaDataWork" : Return New MetaDataWork(Me)
        End Select
        If name.StartsWith("Документ.") Then Return New Document(Me, name.Substring(9))
        Throw New ArgumentException("Unknown object " & name)
    End Function

    Public Function MetaData() As MetaData
        Return New MetaData(Me)
    End Function

    Friend Function Connect() As SqliteConnection
        Dim c As New SqliteConnection("Data Source=" & DbPath)
        c.Open()
        Return c
    End Function
End Class

''' <summary>The metadata: its document kinds are the kinds found in the journal, and each kind is
''' a metadata object too. Mono's late binder finds no member with a Cyrillic name, so the members
''' are answered here by name.</summary>
Public Class MetaData
    Inherits DynamicObject
    Private ReadOnly Kinds As New List(Of MetaData)
    Private ReadOnly Identifier As String

    Friend Sub New(ByVal app As Enterprise)
        Using c As SqliteConnection = app.Connect(), cmd As New SqliteCommand("SELECT DISTINCT IDDOCDEF FROM _1SJOURN ORDER BY IDDOCDEF", c), r As SqliteDataReader = cmd.ExecuteReader()
            While r.Read()
                Kinds.Add(New MetaData(r.GetString(0)))
            End While
        End Using
    End Sub

    Private Sub New(ByVal identifier As String)
        Me.Identifier = identifier
    End Sub

    ''' <summary>Документ gives the number of document kinds, Документ(i) the i-th, 1-based, and
    ''' Идентификатор a kind's identifier.</summary>
    Public Overrides Function TryInvokeMember(ByVal binder As InvokeMemberBinder, ByVal args() As Object, ByRef result As Object) As Boolean
        Select Case binder.Name
            Case "Документ"
                result = If(args.Length = 0, CObj(Kinds.Count), Kinds(args(0) - 1))
            Case "Идентификатор"
                result = Identifier
            Case Else
                Return False
        End Select
        Return True
    End Function
End Class

''' <summary>Turns a document into its IDDOC and back.</summary>
Public Class MetaDataWork
    Private ReadOnly App As Enterprise

    Friend Sub New(ByVal app As Enterprise)
        Me.App = app
    End Sub

    Public Function ValueToDBString(ByVal value As Document) As String
        Return value.IdDoc
    End Function

    Public Function ValueFromDBString(ByVal type As String, ByVal s As String) As Object
        Dim doc As Document = App.CreateObject(type)
        Return doc.Find(s)(0)
    End Function
End Class
