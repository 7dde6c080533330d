' Stand-in for the host's ExecuteModule add-in. It cannot run the module's 1C-language source: it
' keeps the source, and answers the functions that the source defines with what the source makes
' them do. The host's input dialogs InputString, InputNumeric and InputDate are InputBox here.

Public Class ExecuteModule
    Private ReadOnly App As Enterprise
    Private Source As String
    Private ReadOnly Functions As New List(Of String)
    Private mdw As MetaDataWork

    Friend Sub New(ByVal app As Enterprise)
        Me.App = app
    End Sub

    Public Sub AssignSource(ByVal source As String)
        Me.Source = source
    End Sub

    Public Sub Compile()
        For Each m As Match In Regex.Matches(Source, "^Function (\w+)\(", RegexOptions.Multiline)
            Functions.Add(m.Groups(1).Value)
        Next
    End Sub

    ''' <summary>Runs the module's body, which creates mdw.</summary>
    Public Sub Execute()
        mdw = App.CreateObject("MetaDataWork")
    End Sub

    Private Sub Defined(ByVal name As String)
        If Not Functions.Contains(name) Then Throw New MissingMemberException("ExecuteModule", name)
    End Sub

    Private Shared Function IsNumber(ByVal value As Object) As Boolean
        Dim code As TypeCode = Type.GetTypeCode(value.GetType())
        Return code >= TypeCode.SByte AndAlso code <= TypeCode.Decimal
    End Function

    ''' <summary>1C's String(): numbers with "." and no trailing zeros, "" for NULL.</summary>
    Public Function Str(ByVal value As Object) As String
        Defined("Str")
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        If IsNumber(value) Then Return CDec(value).ToString("0.############################", CultureInfo.InvariantCulture)
        Return value.ToString()
    End Function

    Public Function VarTypeStr(ByVal value As Object) As String
        Defined("VarTypeStr")
        If TypeOf value Is ValueTable Then Return "ТаблицаЗначений"
        If TypeOf value Is Document Then Return "Документ"
        If TypeOf value Is String Then Return "Строка"
        If TypeOf value Is Date Then Return "Дата"
        If value IsNot Nothing AndAlso IsNumber(value) Then Return "Число"
        Return ""
    End Function

    Public Function Doc2IdStr(ByVal doc As Document) As String
        Defined("Doc2IdStr")
        Return mdw.ValueToDBString(doc.CurrentDocument())
    End Function

    Public Function IdStr2Doc(ByVal t As String, ByVal s As String) As Object
        Defined("IdStr2Doc")
        Return mdw.ValueFromDBString(t, s)
    End Function

    ''' <summary>Asks for a value of the type: the trimmed string, the number or the date, "" when cancelled.</summary>
    Public Function GetVal(ByVal t As String) As Object
        Defined("GetVal")
        Dim number As Double, day As Date
        Select Case t
            Case "Строка"
                Return Trim(InputBox("Введите строку"))
            Case "Число"
                If Double.TryParse(InputBox("Введите число"), number) Then Return Math.Round(number, 5)
            Case "Дата"
                If Date.TryParse(InputBox("Введите дату"), day) Then Return day
        End Select
        Return ""
    End Function
End Class
