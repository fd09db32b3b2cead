''' <summary>
''' Signs the program's globals in to a new work group on the stand-in server that tests/run
''' started, so that every test works on a database of its own.
''' </summary>
Public Module Server
    Public Sub NewWorkGroup()
        gGroupname = "test" & Guid.NewGuid.ToString("N")
        gUserName = "tester"
        gPassword = "secret"
        If gXMLdbservice Is Nothing Then gXMLdbservice = New dbwebservice.Service1
        ' FLOW_SERVICE_URL points the tests at a server on another address than the settings'.
        If Environment.GetEnvironmentVariable("FLOW_SERVICE_URL") <> "" Then gXMLdbservice.Url = Environment.GetEnvironmentVariable("FLOW_SERVICE_URL")
        ReDim Polygons(0)
        ReDim PolyLines(0)
        ReDim ZoneNumbers(0)
    End Sub

    ''' <summary>Runs one statement of the test's own on the work group's database.</summary>
    Public Sub Exec(ByVal Sql As String)
        Dim Result As String = gXMLdbservice.ExecuteQuery(gGroupname, gUserName, gPassword, Sql)
        If Not Result.StartsWith("1") Then Throw New Exception(Result & " in " & Sql)
    End Sub

    ''' <summary>The MySQL data destination's database on MariaDB, as the program's connection string names it.</summary>
    Public Const MariaDB As String = "DRIVER={MySQL ODBC 3.51 Driver};SERVER=127.0.0.1;DATABASE=flowtest;UID=flow;PWD=flow"

    ''' <summary>Runs the test's own SQL on MariaDB.</summary>
    Public Function Maria(ByVal Sql As String) As DataTable
        Dim T As New DataTable
        Using Cn As New Odbc.OdbcConnection(MariaDB), Da As New Odbc.OdbcDataAdapter(Sql, Cn)
            Da.Fill(T)
        End Using
        Return T
    End Function

    Public Function Query(ByVal Sql As String) As DataTable
        Return gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, Sql).Tables(0)
    End Function
End Module
