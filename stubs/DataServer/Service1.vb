' The stand-in's web service (see Program.vb): the four methods that the program's
' dbwebservice.Service1 calls, on one SQLite database per work group. Sign-in is not checked:
' any user and password are answered.

Imports System.Collections.Generic
Imports System.Data
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports Mono.Data.Sqlite

<WebService(Namespace:="http://tempuri.org/")>
<WebServiceBinding(ConformsTo:=WsiProfiles.BasicProfile1_1)>
Public Class Service1
    Inherits WebService

    ''' <summary>Runs a SELECT. The table is named after the first table in FROM.</summary>
    <WebMethod>
    Public Function SelectQuery(ByVal GroupName As String, ByVal UserName As String, ByVal Password As String, ByVal SQL As String) As DataSet
        Return Run(GroupName, "SelectQuery", SQL,
            Function(cn As SqliteConnection, text As String)
                Dim ds As New DataSet
                Using da As New SqliteDataAdapter(text, cn)
                    da.Fill(ds, JetSql.TableName(text))
                End Using
                Return ds
            End Function)
    End Function

    ''' <summary>
    ''' Saves the added, changed and deleted rows of DS.Tables(0) to the table of the SELECT in SQL,
    ''' which must return that table's key. Returns the number of rows saved.
    ''' </summary>
    <WebMethod>
    Public Function UpdateData(ByVal GroupName As String, ByVal UserName As String, ByVal Password As String, ByVal SQL As String, ByVal DS As DataSet) As Integer
        Return Run(GroupName, "UpdateData", SQL, Function(cn As SqliteConnection, text As String) Save(cn, text, DS, False))
    End Function

    ''' <summary>As UpdateData, for the added rows of DS.Tables(0) only.</summary>
    <WebMethod>
    Public Function InsertData(ByVal GroupName As String, ByVal UserName As String, ByVal Password As String, ByVal SQL As String, ByVal DS As DataSet) As Integer
        Return Run(GroupName, "InsertData", SQL, Function(cn As SqliteConnection, text As String) Save(cn, text, DS, True))
    End Function

    ''' <summary>
    ''' Runs one statement. Returns "1 OK: n row(s) affected." on success, "Error: " and the
    ''' database's message otherwise.
    ''' </summary>
    <WebMethod>
    Public Function ExecuteQuery(ByVal GroupName As String, ByVal UserName As String, ByVal Password As String, ByVal SQL As String) As String
        Try
            Return Run(GroupName, "ExecuteQuery", SQL,
                Function(cn As SqliteConnection, text As String)
                    Using cmd As New SqliteCommand(text, cn)
                        Return "1 OK: " & cmd.ExecuteNonQuery().ToString() & " row(s) affected."
                    End Using
                End Function)
        Catch ex As SoapException
            Return "Error: " & ex.Message
        End Try
    End Function

    Private Shared Function Save(ByVal cn As SqliteConnection, ByVal text As String, ByVal ds As DataSet, ByVal addedOnly As Boolean) As Integer
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return 0
        Using tx As SqliteTransaction = cn.BeginTransaction()
            Using da As New SqliteDataAdapter(text, cn), cb As New SqliteCommandBuilder(da)
                da.SelectCommand.Transaction = tx
                ' The default WHERE compares every column and fails on dates; the key alone is enough.
                cb.ConflictOption = ConflictOption.OverwriteChanges
                Dim count As Integer
                If addedOnly Then
                    da.InsertCommand = cb.GetInsertCommand()
                    count = da.Update(ds.Tables(0).Select("", "", DataViewRowState.Added))
                Else
                    count = da.Update(ds.Tables(0))
                End If
                tx.Commit()
                Return count
            End Using
        End Using
    End Function

    ' ---- One database per work group ------------------------------------------------------

    Private Shared ReadOnly Gate As New Object

    ''' <summary>Runs work on the group's database, one call at a time; errors become SOAP faults.</summary>
    Private Shared Function Run(Of T)(ByVal group As String, ByVal method As String, ByVal sql As String,
                                     ByVal work As Func(Of SqliteConnection, String, T)) As T
        Dim text As String = JetSql.Rewrite(If(sql, ""))
        Console.WriteLine(method & " [" & group & "] " & sql & If(text <> sql, "  =>  " & text, ""))
        Try
            SyncLock Gate
                Using cn As SqliteConnection = OpenDatabase(group)
                    Return work(cn, text)
                End Using
            End SyncLock
        Catch ex As Exception
            Console.WriteLine("  failed: " & ex.Message)
            Throw New SoapException(ex.Message, SoapException.ServerFaultCode)
        End Try
    End Function

    Private Shared Function OpenDatabase(ByVal group As String) As SqliteConnection
        Dim name As String = Regex.Replace(If(group, "").Trim().ToLowerInvariant(), "[^a-z0-9_-]", "_")
        If name = "" Then name = "_"
        Dim file As String = Path.Combine(Environment.GetEnvironmentVariable("DATASERVER_DATA"), name & ".db")
        Dim isNew As Boolean = Not System.IO.File.Exists(file)
        Dim cn As New SqliteConnection("Data Source=" & file & ";Version=3")
        cn.Open()
        If isNew Then
            Try
                Using cmd As New SqliteCommand(System.IO.File.ReadAllText(JetSql.SchemaFile), cn)
                    cmd.ExecuteNonQuery()
                End Using
            Catch
                cn.Dispose()
                System.IO.File.Delete(file)
                Throw
            End Try
        End If
        Return cn
    End Function
End Class

''' <summary>
''' The least rewriting that lets the program's Access (Jet) statements run on SQLite. Text inside
''' string literals is never changed.
''' </summary>
Public Module JetSql
    ''' <summary>Access counts dates in days since this day; julianday() of it is 2415018.5.</summary>
    Private Const JulianOfDayZero As String = "2415018.5"

    Public ReadOnly Property SchemaFile As String
        Get
            Return Environment.GetEnvironmentVariable("DATASERVER_SCHEMA")
        End Get
    End Property

    Private DateColumnNames As HashSet(Of String)

    ''' <summary>The DATETIME columns of the schema.</summary>
    Private ReadOnly Property DateColumns As HashSet(Of String)
        Get
            If DateColumnNames Is Nothing Then
                Dim names As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                For Each m As Match In Regex.Matches(File.ReadAllText(SchemaFile), "(\w+)\s+DATETIME\b", RegexOptions.IgnoreCase)
                    names.Add(m.Groups(1).Value)
                Next
                DateColumnNames = names
            End If
            Return DateColumnNames
        End Get
    End Property

    Public Function Rewrite(ByVal sql As String) As String
        ' Set the string literals aside as \x01n\x01.
        Dim literals As New List(Of String)
        Dim code As String = Regex.Replace(sql, "'(?:[^']|'')*'",
            Function(m As Match)
                literals.Add(m.Value)
                Return ChrW(1) & (literals.Count - 1).ToString() & ChrW(1)
            End Function)

        ' Delete * From T  ->  DELETE FROM T
        code = Regex.Replace(code, "^\s*DELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)

        ' Now()  ->  the local date and time, in the text form that dates are stored in
        code = Regex.Replace(code, "\bNow\s*\(\s*\)", "datetime('now','localtime')", RegexOptions.IgnoreCase)

        ' UPDATE A AS A1 INNER JOIN B ON cond SET B.col = expr WHERE w
        '   ->  UPDATE B SET col = expr FROM A AS A1 WHERE (cond) AND w
        code = Regex.Replace(code,
            "^\s*UPDATE\s+(\w+)\s+AS\s+(\w+)\s+INNER\s+JOIN\s+(\w+)\s+ON\s+(.+?)\s+SET\s+\[?\3\]?\.\[?(\w+)\]?\s*=\s*(.+?)\s+WHERE\s+(.+?)\s*;?\s*$",
            "UPDATE $3 SET $5 = $6 FROM $1 AS $2 WHERE ($4) AND $7",
            RegexOptions.IgnoreCase Or RegexOptions.Singleline)

        ' A date column compared with a number, as Access compares them: days since 1899-12-30.
        '   CompleteDate > 2  ->  (julianday(CompleteDate) - 2415018.5) > 2
        code = Regex.Replace(code,
            "(?<![\w.\]])((?:\[?\w+\]?\.)?\[?(\w+)\]?)\s*(<>|<=|>=|=|<|>)\s*(-?\d+(?:\.\d+)?)(?![\w.])",
            Function(m As Match)
                If Not DateColumns.Contains(m.Groups(2).Value) Then Return m.Value
                Return "(julianday(" & m.Groups(1).Value & ") - " & JulianOfDayZero & ") " & m.Groups(3).Value & " " & m.Groups(4).Value
            End Function)

        ' + beside a string literal joins text:  FirstName + ' ' + Surname  ->  FirstName || ' ' || Surname
        code = Regex.Replace(code, "\+(?=\s*\x01)", "||")
        code = Regex.Replace(code, "(?<=\x01\d+\x01\s*)\+", "||")

        Return Regex.Replace(code, "\x01(\d+)\x01", Function(m As Match) literals(CInt(m.Groups(1).Value)))
    End Function

    ''' <summary>The first table named after FROM (frmBrulesDiag reads Tables("JobTypes")).</summary>
    Public Function TableName(ByVal sql As String) As String
        Dim m As Match = Regex.Match(Regex.Replace(sql, "'(?:[^']|'')*'", "''"), "\bFROM[\s(]+\[?(\w+)", RegexOptions.IgnoreCase)
        Return If(m.Success, m.Groups(1).Value, "Table")
    End Function
End Module
