Imports System.Data.Odbc
Imports System.IO

''' <summary>
''' Data destinations, external functions and measurement definitions, against the stand-in
''' server, a folder of CSV/TSV files and the MariaDB database flowtest (tables ext12_*).
''' </summary>
Public Class ExternalDataTests
    Implements IDisposable

    ''' <summary>
    ''' The Guid gives each test instance its own folder under the temp path, so repeated or
    ''' parallel runs do not share files. Dispose removes the folder.
    ''' </summary>
    ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "ext12-" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        NewWorkGroup()
        ' gDataDestNo is a global, not an instance field, so it is reset here for each test.
        gDataDestNo = 0
        Directory.CreateDirectory(Folder)
        ' The CSV holds P1, P2 and P4 and the TSV holds P1 and P5. The measurement test counts 3
        ' and 2 rows from these files and reads "P4" and "Pine 5" at fixed positions, so any
        ' change here changes those assertions.
        File.WriteAllText(Path.Combine(Folder, "meters.csv"), "P1,1,5,Main St 1" & vbLf & "P2,1,0,Main St 2" & vbLf & "P4,2,7,Elm 4" & vbLf)
        File.WriteAllText(Path.Combine(Folder, "meters.tsv"), "P1" & vbTab & "1" & vbTab & "5" & vbTab & "Main St 1" & vbLf & "P5" & vbTab & "1" & vbTab & "3" & vbTab & "Pine 5" & vbLf)
        ' Dropping first lets CREATE succeed even if an earlier run stopped before Dispose.
        Maria("DROP TABLE IF EXISTS ext12_meters, ext12_log")
        Maria("CREATE TABLE ext12_meters (PremiseID VARCHAR(20), JobTypeID INT, Reading INT, Street VARCHAR(40))")
        ' P3 is the only meter with JobTypeID 2 and reading 12. The function tests and the import
        ' tests read those values back.
        Maria("INSERT INTO ext12_meters VALUES ('P1', 1, 5, 'Main St 1'), ('P2', 1, 0, 'Main St 2'), ('P3', 2, 12, 'Oak Rd 3')")
        Maria("CREATE TABLE ext12_log (PremiseID VARCHAR(20), Note VARCHAR(40))")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Maria("DROP TABLE IF EXISTS ext12_meters, ext12_log")
        ' The recursive delete also removes files written during a test, such as bad.csv.
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>Destination 1 the file folder, 2 a missing folder, 3 MariaDB.</summary>
    Private Sub AddDestinations()
        ' Type 0 is the type the screen stores for "File Path". Destination 2's folder name has
        ' "-gone" added, so it does not exist on disk.
        Exec("INSERT INTO DataDestinations (DataDestNo, DataDestName, DataDestTypeID, Filepath) VALUES (1, 'Files', 0, '" & Folder & "');")
        Exec("INSERT INTO DataDestinations (DataDestNo, DataDestName, DataDestTypeID, Filepath) VALUES (2, 'Gone', 0, '" & Folder & "-gone');")
        ' Destination 3 fills every column by position, as on the screen: number, name, type 3, an
        ' empty path, then server, database, user and password.
        Exec("INSERT INTO DataDestinations VALUES (3, 'Meters', 3, '', '127.0.0.1', 'flowtest', 'flow', 'flow');")
    End Sub

    <Fact>
    Public Sub DataDestinationsAreSavedAndTested()
        Ui.Run(Sub()
                   ShowMainWindow()
                   Forms.frmMDI.DataDestinationsToolStripMenuItem.PerformClick()
                   Dim G As DataGridView = Forms.frmDataDest.Grid1
                   ' Typed into the new row: number, name, type by name, path, server, database, user, password.
                   ' The fifth is typed without its number at first, and its last cell is left by a click on Save.
                   For Each D As String() In {({"1", "Files", "File Path", Folder}), ({"2", "Gone", "File Path", Folder & "-gone"}),
                                              ({"3", "Sql", "SQL Server", "", "sqlhost", "flow", "sa", "x"}),
                                              ({"4", "Access", "MS Access", "", "-", "/tmp/flow.mdb", "-", "-"}),
                                              ({"", "Meters", "MYSQL", "", "127.0.0.1", "flowtest", "flow", "flow"})}
                       ' Making the first cell of the grid's new row current starts a fresh row
                       ' for each destination.
                       G.CurrentCell = G.Rows(G.NewRowIndex).Cells(0)
                       Dim Row As Integer = G.CurrentCell.RowIndex
                       For Col As Integer = 0 To D.Length - 1
                           If D(Col) <> "" Then Ui.Type(G, Row, Col, D(Col), Open:=True)
                           ' A Tab follows every typed cell, including the last one, which commits
                           ' the row. The only exception is the last cell of the row with no
                           ' number.
                           If D(0) <> "" OrElse Col < D.Length - 1 Then Ui.Press(G, Keys.Tab)
                       Next
                   Next
                   ClickOn(Forms.frmDataDest.cmdSave)
                   ' The database refuses a destination without its number, and nothing is stored.
                   Assert.Contains("NOT NULL constraint failed: DataDestinations.DataDestNo", Messages.Last)
                   Assert.Equal(0, Query("Select * from DataDestinations;").Rows.Count)
                   ' The grid shows the five rows and its new row, nothing more.
                   Assert.Equal(6, G.RowCount)
                   ' The row without a number is sorted first.
                   Ui.Type(G, 0, 0, "5")
                   ' With the number filled in, all five rows are written in one save, and the
                   ' message counts them.
                   Forms.frmDataDest.cmdSave.PerformClick()
                   Assert.Equal("5 rows updated.", Messages.Last)
                   ' After the save the grid is in number order, so row 4 is destination 5. Only
                   ' that row's name changes.
                   Ui.Type(G, 4, 1, "MariaDB")
                   Forms.frmDataDest.cmdSave.PerformClick()
                   Assert.Equal("MariaDB", Query("Select DataDestName from DataDestinations where DataDestNo = 5;").Rows(0)(0))
                   Messages.Clear()
                   ' Messages was just cleared, so the five Test results that follow land at
                   ' indexes 0 to 4 in grid-row order. They are checked after the run.
                   For i As Integer = 0 To 4
                       G.CurrentCell = G.Rows(i).Cells(1)
                       Forms.frmDataDest.cmdTest.PerformClick()
                   Next
                   Forms.frmDataDest.Close()
                   ' Opened again, the screen shows the types by name.
                   Forms.frmMDI.DataDestinationsToolStripMenuItem.PerformClick()
                   ' The type column stores 3 but displays the name "MYSQL".
                   Assert.Equal("MYSQL", Forms.frmDataDest.Grid1.Rows(4).Cells(2).FormattedValue)
                   ' Rows 2 and 4, picked by a row-header click and a Ctrl+click, go with the Delete key;
                   ' row 1, renumbered 6 and left in edit, moves to the end when the first click commits it.
                   G = Forms.frmDataDest.Grid1
                   Ui.Type(G, 0, 0, "6", Open:=True)
                   ClickAndPress(G.Rows(1), "")
                   ClickAndPress(G.Rows(2), "Delete", "ctrl")
                   Forms.frmDataDest.cmdSave.PerformClick()
                   Forms.frmDataDest.Close()
               End Sub)
        ' Row 3 got type 1 from "SQL Server", row 5 type 3 from "MYSQL", and the renumbered row 6
        ' kept type 0 from "File Path".
        Assert.Equal(Folder & " found OK.", Messages(0))
        Assert.Equal(Folder & "-gone NOT found.", Messages(1))
        Assert.Contains("SQLOLEDB has no engine", Messages(2))
        Assert.Contains("Jet.OLEDB.4.0 has no engine", Messages(3))
        Assert.Equal("Database opened successfully", Messages(4))
        ' Of the five rows, no empty one, each with the type chosen by name, 2 and 4 are deleted.
        Assert.Equal({"3 1", "5 3", "6 0"}, Query("Select DataDestNo, DataDestTypeID from DataDestinations order by DataDestNo;").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1)))
    End Sub

    <Fact>
    Public Sub OpenDataDestinationOpensFoldersAndDatabases()
        AddDestinations()
        Ui.Run(Sub()
                   ' For a folder, OpenDataDestination sets gDataDestIsFile and gDataDestPath. For
                   ' a database it opens ConRemote instead and clears gDataDestIsFile.
                   Assert.True(OpenDataDestination(1))
                   Assert.True(gDataDestIsFile)
                   Assert.Equal(Folder, gDataDestPath)
                   ' The missing folder returns False without a message, since the first of the
                   ' two messages comes from destination 4.
                   Assert.False(OpenDataDestination(2))
                   Assert.True(OpenDataDestination(3))
                   Assert.False(gDataDestIsFile)
                   Assert.Equal(ADODB.ObjectStateEnum.adStateOpen, ConRemote.State)
                   ' Number 4 is not in DataDestinations, which gives the "does not exist"
                   ' message. The wrong password of destination 5 gives the second message.
                   Assert.False(OpenDataDestination(4))
                   ' After a destination that fails to open, the one before opens again.
                   Exec("INSERT INTO DataDestinations VALUES (5, 'Wrong', 3, '', '127.0.0.1', 'flowtest', 'flow', 'wrong');")
                   Assert.False(OpenDataDestination(5))
                   ' After the failed connect, reopening destination 3 must leave ConRemote open
                   ' again.
                   Assert.True(OpenDataDestination(3))
                   Assert.Equal(ADODB.ObjectStateEnum.adStateOpen, ConRemote.State)
               End Sub)
        Assert.Equal("Data destination 4 does not exist.", Messages(0))
        Assert.Equal(2, Messages.Count)
    End Sub

    <Fact>
    Public Sub GetExternalFunctionReadsMariaDB()
        AddDestinations()
        ' The @ParameterN placeholders take the comma-separated arguments in order. Quoted
        ' placeholders give string literals, and bare ones in StreetsOf give numbers.
        Exec("INSERT INTO FunctionNames VALUES ('ReadingOf', 'SELECT Reading FROM ext12_meters WHERE PremiseID = ''@Parameter1''', 3);")
        Exec("INSERT INTO FunctionNames VALUES ('StreetsOf', 'SELECT PremiseID, Street FROM ext12_meters WHERE JobTypeID = @Parameter1 AND Reading > @Parameter2 ORDER BY PremiseID', 3);")
        ' StreetOfTenth only answers "Oak Rd 3" if @Parameter10 takes the tenth argument.
        ' Replacing @Parameter1 first would leave "a0".
        Exec("INSERT INTO FunctionNames VALUES ('StreetOfTenth', 'SELECT Street FROM ext12_meters WHERE PremiseID = ''@Parameter10''', 3);")
        Ui.Run(Sub()
                   ' A single value comes back as plain text, and GetFunctionString adds "<br/>"
                   ' and CRLF to it. Several columns come back as name=value pairs joined by ", ",
                   ' with rows joined by "<br />" and CRLF.
                   Assert.Equal("12", GetExternalFunction("ReadingOf", "P3", ""))
                   Assert.Equal("Oak Rd 3", GetExternalFunction("StreetOfTenth", "a,b,c,d,e,f,g,h,i,P3", ""))
                   Assert.Equal("5<br/>" & vbCrLf, GetFunctionString("ReadingOf", "P1"))
                   ' With arguments "1,-1", the meters of job type 1 with a reading above -1 are
                   ' P1 (5) and P2 (0). P3 is left out because its job type is 2.
                   Assert.Equal("PremiseID=P1, Street=Main St 1<br />" & vbCrLf & "PremiseID=P2, Street=Main St 2", GetExternalFunction("StreetsOf", "1,-1", ""))
               End Sub)
    End Sub

    <Fact>
    Public Sub ExternalFunctionsAreAddedEditedTestedAndDeleted()
        AddDestinations()
        Ui.Run(Sub()
                   ShowMainWindow()
                   Forms.frmMDI.ExternalFunctionsToolStripMenuItem.PerformClick()
                   Dim f As frmFunctions = Forms.frmFunctions
                   ' Five names are offered to the input box. "Reading(1)" is refused as
                   ' containing illegal characters, which leaves four rows.
                   For Each Name As String In {"Reading(1)", "ReadingOf", "LogNote", "Zone1", "Zone2"}
                       Dim N As String = Name
                       Ui.Replies.Enqueue(Sub(Box)
                                              Box.Controls.OfType(Of TextBox).First.Text = N
                                              Ui.Click(Box, "OK")
                                          End Sub)
                       f.cmdAddNew.PerformClick()
                       Ui.Pause(100)
                   Next
                   Assert.Equal(4, f.Grid1.RowCount)
                   ' The grid lists functions by name, so row 0 is LogNote and row 1 is ReadingOf.
                   ' Column 1 holds the SQL and column 2 the destination, 3 being MariaDB.
                   Ui.Type(f.Grid1, 0, 1, "INSERT INTO ext12_log VALUES ('@Parameter1', '@Parameter2')")
                   Ui.Type(f.Grid1, 0, 2, "3")
                   Ui.Type(f.Grid1, 1, 1, "SELECT PremiseID, Reading FROM ext12_meters WHERE PremiseID = '@Parameter1'")
                   Ui.Type(f.Grid1, 1, 2, "3")
                   f.Grid1.CurrentCell = f.Grid1.Rows(1).Cells(0)
                   f.ParameterBox.Text = "P3"
                   ' Execute runs the current row's function with the parameter box. A SELECT
                   ' shows its rows in Grid2, here P3 with reading 12.
                   f.cmdExecute.PerformClick()
                   Assert.Equal(1, f.Grid2.RowCount)
                   Assert.Equal(12, CInt(f.Grid2.Rows(0).Cells("Reading").Value))
                   ' A click on the first function's row header makes it the one tested.
                   ClickAndPress(f.Grid1.Rows(0), "")
                   f.ParameterBox.Text = "P2,read"
                   ' For the INSERT, the question is answered "No", and the statement still runs.
                   ' Its row (P2, "read") is checked in ext12_log after the run.
                   Ui.Replies.Enqueue(Sub(Box) Ui.Click(Box, "No"))
                   f.cmdExecute.PerformClick()
                   Assert.Equal("Done!  Please check Company Database", Messages.Last)
                   ' After that message, a click on the row, Ctrl+clicks on the Zones and the Delete key.
                   f.Height = 800
                   ClickAndPress(f.Grid1.Rows(0), "")
                   ClickAndPress(f.Grid1.Rows(2), "", "ctrl")
                   ' With rows 0, 2 and 3 selected, Delete removes LogNote, Zone1 and Zone2 from
                   ' both the grid and FunctionNames.
                   ClickAndPress(f.Grid1.Rows(3), "Delete", "ctrl")
                   Assert.Equal("ReadingOf", f.Grid1.Rows.Cast(Of DataGridViewRow).Single().Cells(0).Value)
                   f.Close()
               End Sub)
        Assert.Equal("The name contains illegal characters.", Messages(0))
        Assert.Equal("P2", Maria("SELECT PremiseID FROM ext12_log WHERE Note = 'read'").Rows(0)(0))
        Dim Functions As DataTable = Query("Select * from FunctionNames order by FunctionName;")
        Assert.Equal(1, Functions.Rows.Count)
        ' No save button is pressed in this test, so the SQL and destination typed into the grid
        ' are stored by the edits themselves.
        Assert.Equal("SELECT PremiseID, Reading FROM ext12_meters WHERE PremiseID = '@Parameter1'", Functions.Rows(0)("SQLstring"))
        Assert.Equal(3, CInt(Functions.Rows(0)("DataDestNo")))
    End Sub

    <Fact>
    Public Sub MeasurementDefinitionIsSavedAndTestQueryReadsFilesAndMariaDB()
        AddDestinations()
        Ui.Run(Sub()
                   ShowMainWindow()
                   Forms.frmMDI.ToolMeasure.PerformClick()
                   Dim f As frmImportDefs = Forms.frmImportDefs
                   ' Two definitions are added and filled through the grid's DataView. The first
                   ' reads meters.csv through the destination a new row is given; the second reads
                   ' MariaDB through destination 3.
                   f.cmdAddDef.PerformClick()
                   f.cmdAddDef.PerformClick()
                   Dim Defs As DataView = CType(f.Grid1.DataSource, DataView)
                   Defs(0)("Query") = "meters.csv"
                   Defs(1)("DataDestNo") = 3
                   Defs(1)("Query") = "SELECT PremiseID, Reading FROM ext12_meters ORDER BY PremiseID"
                   f.cmdSave.PerformClick()
                   f.cmdReload.PerformClick()
                   ' A name typed and saved before its row is left is saved.
                   Ui.Type(f.Grid1, 0, 1, "Meters file")
                   f.cmdSave.PerformClick()
                   f.Grid1.CurrentCell = f.Grid1.Rows(0).Cells(1)
                   ' Each field picked in FieldList and added becomes a field map line. SetColNo 0
                   ' ties PremiseID to the source's first column.
                   f.FieldList.SelectedItem = "PremiseID"
                   f.cmdAddField.PerformClick()
                   CType(f.Grid2.DataSource, DataView)(0)("SetColNo") = 0
                   f.FieldList.SelectedItem = "JobTypeID"
                   f.cmdAddField.PerformClick()
                   f.cmdSave.PerformClick()
                   ' A field map line added by mistake: after the save's messages, a click on it and Delete.
                   ClickAndPress(f.Grid2.Rows(1), "Delete")
                   f.cmdSave.PerformClick()
                   ' Test reads the current definition's source into Grid3 and counts its rows in
                   ' lblCount: three lines of meters.csv, with P4 third.
                   f.cmdTest.PerformClick()
                   Assert.Equal("3", f.lblCount.Text)
                   Assert.Equal("P4", f.Grid3.Rows(2).Cells(0).Value)
                   ' QueryBox holds the current definition's query. Naming the TSV file makes Test
                   ' split lines on tabs, so column 3 holds the street.
                   f.QueryBox.Text = "meters.tsv"
                   f.cmdTest.PerformClick()
                   Assert.Equal("2", f.lblCount.Text)
                   Assert.Equal("Pine 5", f.Grid3.Rows(1).Cells(3).Value)
                   ' A malformed line is skipped, and the line before it is read once.
                   File.WriteAllText(Path.Combine(Folder, "bad.csv"), "P1,1" & vbLf & "P2,""1""x" & vbLf & "P4,2" & vbLf)
                   ' The second line has text after a closing quote and cannot be read. A count of
                   ' 2 means P1 and P4 were read and P1 was not repeated.
                   f.QueryBox.Text = "bad.csv"
                   f.cmdTest.PerformClick()
                   Assert.Equal("2", f.lblCount.Text)
                   ' The second definition is picked by a click on its row header.
                   ClickAndPress(f.Grid1.Rows(1), "")
                   ' The database result's columns carry a "1_" prefix in Grid3. P3, third in
                   ' PremiseID order, has reading 12 under "1_Reading".
                   f.cmdTest.PerformClick()
                   Assert.Equal("3", f.lblCount.Text)
                   Assert.Equal(12, f.Grid3.Rows(2).Cells("1_Reading").Value)
                   ' An empty query gives "No Query specified", which is checked after the run.
                   f.QueryBox.Text = ""
                   f.cmdTest.PerformClick()
                   f.Close()
               End Sub)
        Assert.Equal("No Query specified", Messages.Last)
        ' After the JobTypeID line is deleted and saved, PremiseID is the only field map line left
        ' for definition 1.
        Assert.Equal("PremiseID", Query("Select JobsFieldName from ImportDefFields where ImportDefNo = 1;").Rows.Cast(Of DataRow).Single()(0))
        Assert.Equal("Meters file", Query("Select ImportName from ImportDefs where ImportDefNo = 1;").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub MapAndCancelExistingJobsFromAFile()
        AddDestinations()
        ' Definition 1 maps PremiseID from column 0 of meters.csv (P1, P2, P4). Of its existing
        ' jobs, only P1 appears in the file.
        Exec("INSERT INTO ImportDefs VALUES (1, 'Meters file', 1, 'meters.csv', 1);")
        Exec("INSERT INTO ImportDefFields VALUES (1, 1, 'PremiseID', 0, '');")
        Exec("INSERT INTO ImportDefs VALUES (2, 'Other file', 1, 'meters.tsv', 1);")
        Exec("INSERT INTO Jobs (JobTypeID, JobStatus, PremiseID, ImportDefNo) VALUES (1, 'NEW', 'P1', 1);")
        Exec("INSERT INTO Jobs (JobTypeID, JobStatus, PremiseID, ImportDefNo) VALUES (1, 'NEW', 'P9', 1);")
        Exec("INSERT INTO Jobs (JobTypeID, JobStatus, PremiseID, ImportDefNo) VALUES (1, 'NEW', 'O''Neil 7', 1);")
        Exec("INSERT INTO Jobs (JobTypeID, JobStatus, PremiseID, ImportDefNo) VALUES (2, 'NEW', 'P8', 1);")
        Exec("INSERT INTO FunctionNames VALUES ('LogNote', 'INSERT INTO ext12_log VALUES (''@Parameter1'', ''@Parameter2'')', 3);")
        ' Job type 1's export rule calls LogNote with the job's PremiseID and the literal
        ' "cancelled". The ext12_log check at the end shows both values arriving.
        Exec("INSERT INTO ExportRules (JobTypeID, ExportRuleNo, FunctionName, ParameterList) VALUES (1, -1, 'LogNote', 'PremiseID,(cancelled)');")
        ' Job type 2's export function fails: its job stays to be exported again.
        Exec("INSERT INTO FunctionNames VALUES ('LogMissing', 'INSERT INTO ext12_missing VALUES (''@Parameter1'')', 3);")
        Exec("INSERT INTO ExportRules (JobTypeID, ExportRuleNo, FunctionName, ParameterList) VALUES (2, -1, 'LogMissing', 'PremiseID');")
        Ui.Run(Sub()
                   ' TestFirstDefinition has already tested definition 1's file. Picking row 1
                   ' afterwards must not change which rows and map are used.
                   Dim f As frmImportDefs = TestFirstDefinition()
                   ' The tested set is mapped with its own field map after another definition is picked.
                   f.Grid1.CurrentCell = f.Grid1.Rows(1).Cells(1)
                   ' Map Only matches file rows to existing jobs by PremiseID, so P1 maps to job
                   ' 1. Mapping alone leaves the unmatched job 2 as NEW.
                   f.cmdMapOnly.PerformClick()
                   Assert.Equal(1, f.Grid3.Rows(0).Cells("Mapped_JobNo").Value)
                   Assert.Equal("NEW", Query("Select JobStatus from Jobs where JobNo = 2;").Rows(0)(0))
                   ' Button1 cancels the jobs of the definition that were not matched and runs
                   ' their export rules. Jobs 2 and 4 end Cancelled. Jobs 2 and 3, whose LogNote
                   ' ran, get NextJobNo 0, while job 4, whose export failed, keeps a null.
                   f.Button1.PerformClick()
                   f.Close()
               End Sub)
        Assert.StartsWith("Error executing external function LogMissing", Messages.Single())
        Dim Jobs As DataTable = Query("Select JobStatus, NextJobNo from Jobs order by JobNo;")
        Assert.Equal("NEW", Jobs.Rows(0)("JobStatus"))
        Assert.Equal("Cancelled", Jobs.Rows(1)("JobStatus"))
        Assert.Equal(0, CInt(Jobs.Rows(1)("NextJobNo")))
        Assert.Equal(0, CInt(Jobs.Rows(2)("NextJobNo")))
        Assert.Equal("Cancelled", Jobs.Rows(3)("JobStatus"))
        Assert.True(IsDBNull(Jobs.Rows(3)("NextJobNo")))
        ' "O'Neil 7" reaching ext12_log shows that a value containing a quote goes through the
        ' quoted parameter in LogNote's SQL.
        Assert.Equal("O'Neil 7,P9", String.Join(",", Maria("SELECT PremiseID FROM ext12_log WHERE Note = 'cancelled' ORDER BY PremiseID").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
    End Sub

    <Fact>
    Public Sub CreateNewJobsFromMariaDB()
        AddDestinations()
        ' At first only job type 1 exists, so the first Create is refused because P3 has JobTypeID
        ' 2. After type 2 is added, the second Create succeeds.
        Exec("INSERT INTO JobTypes (JobTypeID, JobType) VALUES (1, 'Meter');")
        Exec("INSERT INTO ImportDefs VALUES (2, 'Meters db', 3, 'SELECT PremiseID, JobTypeID, Reading, Street FROM ext12_meters ORDER BY PremiseID', 1);")
        Exec("INSERT INTO ImportDefFields VALUES (2, 1, 'PremiseID', 0, '');")
        Exec("INSERT INTO ImportDefFields VALUES (2, 2, 'JobTypeID', 1, '');")
        Exec("INSERT INTO ImportDefFields VALUES (2, 3, 'Street', 3, '');")
        ' The ClientName line takes no source column. Its formula gives "High reading" for P3
        ' (reading 12) and "Low reading" for P2 (reading 0), as the created jobs show.
        Exec("INSERT INTO ImportDefFields VALUES (2, 4, 'ClientName', -1, '2>4;High reading|Low reading');")
        ' P1 already has a job under definition 2 and is still in the source, so only P2 and P3
        ' become new jobs and none is cancelled.
        Exec("INSERT INTO Jobs (JobTypeID, JobStatus, PremiseID, ImportDefNo) VALUES (1, 'NEW', 'P1', 2);")
        Ui.Run(Sub()
                   Dim f As frmImportDefs = TestFirstDefinition()
                   Assert.Equal("2>4;High reading|Low reading", f.Grid2.Rows(3).Cells("Formula").Value)
                   f.CmdCreate.PerformClick()
                   Exec("INSERT INTO JobTypes (JobTypeID, JobType) VALUES (2, 'Seal');")
                   f.CmdCreate.PerformClick()
                   f.Close()
               End Sub)
        Assert.Equal("The Mapped field for JobTypeID does not contain valid JobTypeIDs", Messages(0))
        Assert.Equal("0 existing jobs cancelled." & vbCrLf & "2 new jobs created." & vbCrLf & "0 Export functions performed on cancelled jobs.", Messages(1))
        Dim Jobs As DataTable = Query("Select PremiseID, JobTypeID, Street, ClientName, ImportDefNo, JobStatus from Jobs where JobNo > 1 order by JobNo;")
        Assert.Equal(2, Jobs.Rows.Count)
        Assert.Equal({"P2", "1", "Main St 2", "Low reading", "2", "NEW"}, Jobs.Rows(0).ItemArray.Select(Function(v) v.ToString))
        Assert.Equal({"P3", "2", "Oak Rd 3", "High reading", "2", "NEW"}, Jobs.Rows(1).ItemArray.Select(Function(v) v.ToString))
    End Sub

    ''' <summary>Opens the measurement definitions from the toolbar, selects the first and runs its Test Query.</summary>
    Private Function TestFirstDefinition() As frmImportDefs
        ' The definitions form is opened from the main window's toolbar, so the main window is
        ' shown first.
        ShowMainWindow()
        Forms.frmMDI.ToolMeasure.PerformClick()
        Dim f As frmImportDefs = Forms.frmImportDefs
        ' Making a cell of row 0 current selects the first definition, whose source and field map
        ' Test then uses.
        f.Grid1.CurrentCell = f.Grid1.Rows(0).Cells(1)
        f.cmdTest.PerformClick()
        Return f
    End Function
End Class
