''' <summary>
''' Edits import definitions and their field maps. It test-loads one definition's data into a set,
''' maps that set to existing jobs, and creates Jobs rows for records that are not yet mapped.
''' Definitions and field-map rows come from the XML db service into two datasets shown in Grid1 and
''' Grid2, and entering a Grid1 row filters Grid2 to that definition and shows its query in
''' QueryBox. cmdTest fills DSMeasured from a delimited file or a remote ADO recordset and records
''' LoadedSetNo, which DoImport needs before it will map, cancel, export or import. Edits stay local
''' until cmdSave sends each changed dataset back through the service.
''' </summary>
Public Class frmImportDefs
    Dim DSdefs, DSFields As DataSet 'The dataset(s).
    ''' <summary>
    ''' Holds the last test-loaded set; its single table gets one column per source field plus a
    ''' trailing Mapped_JobNo column that the mapping step fills.
    ''' </summary>
    Dim DSMeasured As DataSet 'The dataset from a select query on jobs to import.
    Dim DVdefs As DataView 'The import definitions
    Dim DVFields As DataView 'The field mapping rows
    ''' <summary>
    ''' These SELECT strings are reused by cmdSave as the update commands passed to the service with
    ''' the matching dataset.
    ''' </summary>
    Dim SQLdefs, SQLfields As String
    ''' <summary>
    ''' True while the form loads, so that Grid1_CellEnter does nothing while the grids are still
    ''' being bound.
    ''' </summary>
    Dim LoadBusy As Boolean
    ''' <summary>
    ''' Number of the definition whose data sits in DSMeasured; 0 means nothing is loaded yet, and
    ''' DoImport refuses to run below 1.
    ''' </summary>
    Dim LoadedSetNo As Integer

    Private Sub frmImportDefs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Desc As String

        ' The frequency codes shown here are the ones CmdCreate checks: any value of 100 or more
        ' imports without cancelling existing jobs.
        Desc = "Frequency:"
        Desc &= vbCrLf & "0 = Not automatic"
        Desc &= vbCrLf & "1 = Daily at midnight"
        Desc &= vbCrLf & "2 = Daily at 10:30 AM"
        Desc &= vbCrLf & "3 = Hourly"
        Desc &= vbCrLf & "4 = Every minute"
        Desc &= vbCrLf & "100 = Not automatic - no cancell"
        Desc &= vbCrLf & "101 = Daily at midnight - no cancell"
        Desc &= vbCrLf & "102 = Daily at 10:30 AM - no cancell"
        Desc &= vbCrLf & "103 = Hourly - no cancell"
        Desc &= vbCrLf & "104 = Every minute - no cancell"

        LblFreq.Text = Desc

        Desc = "Place {1} {2} {3} in SQL for Project Fields"
        Label4.Text = Desc

        Try
            ' Set before any binding so that cell-enter events raised while the grids are filled
            ' do not filter Grid2 or overwrite QueryBox.
            LoadBusy = True
            LoadedSetNo = 0

            'Create the dataset to be used.
            DSdefs = New DataSet("Defs")
            DSFields = New DataSet("Fields")

            'Grids are not automatically generated
            Grid1.AutoGenerateColumns = False
            Grid2.AutoGenerateColumns = False


            'Load data to grid 1 and 2 =============================================
            SQLdefs = "SELECT ImportDefNo, ImportName, DataDestNo, Frequency, Query FROM ImportDefs;"
            SQLfields = "SELECT ImportDefNo, FieldNo, JobsFieldName, SetColNo, Formula FROM ImportDefFields;"
            DSdefs = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQLdefs)
            ' Sorting on ImportDefNo lets CmdCreate find a definition by number with DVdefs.Find.
            DVdefs = New DataView(DSdefs.Tables(0), "", "ImportDefNo", DataViewRowState.CurrentRows)


            'Bind the grid's columns to the dataview
            Grid1.Columns(0).DataPropertyName = "ImportDefNo"
            Grid1.Columns(1).DataPropertyName = "ImportName"
            Grid1.Columns(2).DataPropertyName = "DataDestNo"
            Grid1.Columns(3).DataPropertyName = "Frequency"
            Grid1.Columns(4).DataPropertyName = "Query"
            Grid1.DataSource = DVdefs
            'Name the grid column names with their database column names.
            For c As Integer = 0 To Grid1.Columns.Count - 1
                ' Naming each column after its data property lets the rest of the form reach cells
                ' by name, such as Cells("ImportDefNo") or Cells("Query").
                Grid1.Columns(c).Name = Grid1.Columns(c).DataPropertyName
            Next


            DSFields = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQLfields)
            ' The starting filter keeps only rows of definition 0; Grid1_CellEnter swaps in the
            ' selected definition's number.
            DVFields = New DataView(DSFields.Tables(0), "ImportDefNo=0", "ImportDefNo", DataViewRowState.CurrentRows)

            'Bind the grid's columns to the dataview
            Grid2.Columns(0).DataPropertyName = "ImportDefNo"
            Grid2.Columns(1).DataPropertyName = "FieldNo"
            Grid2.Columns(2).DataPropertyName = "JobsFieldName"
            Grid2.Columns(3).DataPropertyName = "SetColNo"
            Grid2.Columns(4).DataPropertyName = "Formula"
            Grid2.DataSource = DVFields
            'Fill columns names with database column names
            For c As Integer = 0 To Grid2.Columns.Count - 1
                Grid2.Columns(c).Name = Grid2.Columns(c).DataPropertyName
            Next


            ' Fills FieldList, the choices that cmdAddField can map.
            LoadFnames()
            LoadBusy = False

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReload.Click
        Try
            DSFields.Tables(0).Clear()
            DSFields.Tables(0).Clear()
            ' Fetching afresh replaces both datasets, so any edits not yet saved are dropped.
            DSdefs = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQLdefs)
            ' A new view is built and rebound because the old one still points at the replaced
            ' table.
            DVdefs = New DataView(DSdefs.Tables(0), "", "ImportDefNo", DataViewRowState.CurrentRows)
            Grid1.DataSource = DVdefs

            DSFields = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQLfields)
            ' The field view goes back to the definition-0 filter until a Grid1 cell is entered
            ' again.
            DVFields = New DataView(DSFields.Tables(0), "ImportDefNo=0", "ImportDefNo", DataViewRowState.CurrentRows)
            Grid2.DataSource = DVFields

            LoadFnames()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills FieldList with the Jobs columns a definition may map, followed by one "ih_id: " entry
    ''' per distinct InfoHeader of templates whose InputboxType is 'L'.
    ''' </summary>
    Private Sub LoadFnames()
        ' These Jobs columns are left off the list; DoImport sets ImportDefNo, JobStatus and
        ' JobInfo itself.
        Dim jFields(12) As String
        Dim FieldName, SqlStr As String
        Dim jDset As DataSet
        Dim i As Integer
        jFields(0) = "ImportDefNo"
        jFields(1) = "JobStatus"
        jFields(2) = "RequestDate"
        jFields(3) = "IssuedBy"
        jFields(4) = "AssignedDate"
        jFields(5) = "DoneBy"
        jFields(6) = "StartDate"
        jFields(7) = "CompleteDate"
        jFields(8) = "MobileGPS"
        jFields(9) = "SyncFlag"
        jFields(10) = "NextJobNo"
        jFields(11) = "PrevJobNo"
        jFields(12) = "JobInfo"

        'Load the fieldnames
        Me.FieldList.Items.Clear()
        ' The query is used for the Jobs table's column names.
        SqlStr = "Select * from Jobs Where (JobNo = 0);"
        jDset = New DataSet()
        jDset = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SqlStr)
        ' Starts at 1, so the first Jobs column is never offered, whatever its name.
        For i = 1 To jDset.Tables(0).Columns.Count - 1
            FieldName = jDset.Tables(0).Columns(i).ColumnName
            If IsNotOnList(FieldName, jFields) Then
                FieldList.Items.Add(FieldName)
            End If
        Next

        'Add headers as ih_xx
        SqlStr = "Select Distinct InfoHeader FROM JobTemplates Where (InputboxType = 'L');"
        jDset = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SqlStr)
        For i = 0 To jDset.Tables(0).Rows.Count - 1
            ' DoImport finds these entries by the "ih_id" prefix and strips the seven-character
            ' "ih_id: " to get the header text back.
            FieldName = "ih_id: " + jDset.Tables(0).Rows(i)(0)
            FieldList.Items.Add(FieldName)
        Next
        FieldList.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Linear search by exact, case-sensitive string match; returns True when FieldName is absent
    ''' from TheList.
    ''' </summary>
    Private Function IsNotOnList(ByRef FieldName As String, ByRef TheList() As String) As Boolean
        Dim i As Integer
        Dim Onlist As Boolean = False
        For i = 0 To UBound(TheList)
            If TheList(i) = FieldName Then
                OnList = True
                Exit For
            End If
        Next
        IsNotOnList = Not Onlist
    End Function

    ''' <summary>
    ''' Loads the selected definition's data into DSMeasured and shows it in Grid3. It then records
    ''' that definition as the loaded set and offers to store an edited QueryBox text as the
    ''' definition's query.
    ''' </summary>
    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click
        Dim TstStr, TableType, FileQuery, DestPath, TstQry As String
        Dim dArray() As String
        Dim Fnum As Integer
        Dim CtStr As String
        Dim ColType As Type
        Dim JobsRow As DataRow
        Dim MeasuredTable As DataTable
        Dim RecCount, count, i, j, k As Integer
        Dim RemoteRs As ADODB.Recordset
        Dim DataDestNo As Integer
        Dim tf As Microsoft.VisualBasic.FileIO.TextFieldParser
        Dim NewTable As DataTable
        Dim Defrow As DataRow
        Dim ColName As String
        Dim StrArr As String()
        Dim Mye As Microsoft.VisualBasic.FileIO.MalformedLineException

        Try
            DSMeasured = New DataSet
            Grid3.Columns.Clear()
            ' The data destination number comes from the selected definition's third grid column
            ' (DataDestNo).
            DataDestNo = CInt(Grid1.CurrentRow.Cells(2).Value)
            If Not OpenDataDestination(DataDestNo) Then
                MsgBox("Data destination not valid")
                Exit Sub
            End If

            TstQry = QueryBox.Text

            'Open the remote recordset
            If gDataDestIsFile Then
                ' For a file destination the query text is used as a file name under the
                ' destination path.
                FileQuery = gDataDestPath + "\" + TstQry
                tf = New Microsoft.VisualBasic.FileIO.TextFieldParser(FileQuery)
                ' A name ending in "tsv" is read as tab-separated; every other name is read as
                ' comma-separated.
                If TstQry.EndsWith("tsv") Then
                    tf.Delimiters = New String() {vbTab}
                Else
                    tf.Delimiters = New String() {","}
                End If

                If Not tf.EndOfData Then
                    ' The first line is read here only to fix the column count; it is also added
                    ' as a data row on the first loop pass, so a header line is not skipped.
                    dArray = tf.ReadFields()
                Else
                    MsgBox("The file is empty")
                    Exit Sub
                End If

                NewTable = New DataTable("Table1")
                ' Columns are named by position and typed as strings. For example, the line
                ' "a,b,c" gives Field_0, Field_1 and Field_2, and Mapped_JobNo becomes column 3.
                For i = 0 To dArray.Count - 1
                    ColName = "Field_" + i.ToString
                    NewTable.Columns.Add(ColName, Type.GetType("System.String"))
                Next
                NewTable.Columns.Add("Mapped_JobNo", ToSystemType(ADODB.DataTypeEnum.adInteger))
                DSMeasured.Tables.Add(NewTable)

                While Not tf.EndOfData
                    Try
                        ' Each pass adds the line read on the pass before and then reads the next
                        ' one, so the table always lags one line behind the parser.
                        Defrow = DSMeasured.Tables(0).NewRow
                        For i = 0 To dArray.Count - 1
                            Defrow(i) = dArray(i)
                        Next
                        DSMeasured.Tables(0).Rows.Add(Defrow)
                        dArray = tf.ReadFields()
                    Catch Mye
                        'Catch malformed lines
                        ' dArray still holds the line before, which the next pass adds again, so the
                        ' row it gave on this pass is taken back.
                        DSMeasured.Tables(0).Rows.RemoveAt(DSMeasured.Tables(0).Rows.Count - 1)
                        MsgBox("Line " & Mye.Message & " is invalid.  Skipping")
                    End Try
                End While

                'Add the last line read
                Defrow = DSMeasured.Tables(0).NewRow
                For i = 0 To dArray.Count - 1
                    Defrow(i) = dArray(i)
                Next
                DSMeasured.Tables(0).Rows.Add(Defrow)

            Else
                RemoteRs = New ADODB.Recordset
                ' An empty query is refused before any placeholder work or opening of the
                ' recordset.
                If TstQry = "" Then
                    MsgBox("No Query specified")
                    Exit Sub
                End If

                ' The placeholders {1}, {2} and {3} take the link fields of the project open in
                ' FrmProjectDesign. If that form is not open, it is shown and the test stops so
                ' that a project can be chosen first.
                If TstQry.Contains("{") Then
                    If Not FormIsOpen("FrmProjectDesign") Then
                        'GET THE FIELD NAMES DEPENDIG ON WHICH PROJECT IS LOADED
                        FrmProjectDesign.MdiParent = frmMDI
                        FrmProjectDesign.Show()
                        FrmProjectDesign.BringToFront()
                        TstStr = "Select a project for which the link fields must be used"
                        MsgBox(TstStr)
                        Exit Sub
                    Else
                        TstQry = TstQry.Replace("{1}", FrmProjectDesign.TextBox7.Text)
                        TstQry = TstQry.Replace("{2}", FrmProjectDesign.TextBox8.Text)
                        TstQry = TstQry.Replace("{3}", FrmProjectDesign.TextBox9.Text)
                    End If
                End If


                ' A forward-only, read-only cursor suffices because the records are read once, in
                ' order, by MoveNext.
                RemoteRs.CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
                RemoteRs.LockType = ADODB.LockTypeEnum.adLockReadOnly
                RemoteRs.Open(TstQry, ConRemote)

                ' The recordset is closed however the copy below ends.
                Try
                    MeasuredTable = New DataTable("RemoteSet")
                    For k = 0 To RemoteRs.Fields.Count - 1
                        ' The position prefix keeps column names distinct even when two source
                        ' fields share a name; for example, field 0 named PremiseID becomes
                        ' "0_PremiseID".
                        CtStr = k.ToString + "_" + RemoteRs.Fields(k).Name
                        ColType = ToSystemType(RemoteRs.Fields(k).Type)
                        MeasuredTable.Columns.Add(CtStr, ColType)
                    Next
                    'Add a new fields to contain the mapped JobNo
                    CtStr = "Mapped_JobNo"
                    ColType = ToSystemType(ADODB.DataTypeEnum.adInteger)
                    MeasuredTable.Columns.Add(CtStr, ColType)

                    DSMeasured.Tables.Add(MeasuredTable)


                    'Copy the RemoteRS to the MeasuredDataSet
                    Do While Not RemoteRs.EOF
                        JobsRow = DSMeasured.Tables(0).NewRow()

                        For k = 0 To RemoteRs.Fields.Count - 1
                            ' Null source values are skipped, so those cells keep the DataRow
                            ' default of DBNull.
                            If Not IsDBNull(RemoteRs.Fields(k).Value) Then

                                JobsRow(k) = RemoteRs.Fields(k).Value
                            End If
                        Next

                        DSMeasured.Tables(0).Rows.Add(JobsRow)
                        RemoteRs.MoveNext()
                    Loop
                Finally
                    RemoteRs.Close()
                End Try
            End If

            Grid3.DataSource = DSMeasured.Tables(0)
            lblCount.Text = DSMeasured.Tables(0).Rows.Count.ToString
            ' Records which definition the loaded data belongs to; DoImport and CmdCreate use this
            ' number even if another Grid1 row is selected later.
            LoadedSetNo = CInt(Grid1.CurrentRow.Cells("ImportDefNo").Value)
            lblSetName.Text = Grid1.CurrentRow.Cells("ImportName").Value

            ' This runs after a successful load, so only a query that has just worked is offered
            ' for storing.
            If QueryBox.Text <> Grid1.CurrentRow.Cells("Query").Value Then
                TstStr = "OK to replace the query of import definition '" + Grid1.CurrentRow.Cells("ImportName").Value
                TstStr &= "' with the modified query?"
                If MsgBox(TstStr, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    Fnum = CInt(Grid1.CurrentRow.Cells("ImportDefNo").Value)
                    TstQry = "Select * From ImportDefs Where ImportDefNo = " + Fnum.ToString + ";"
                    ' The trimmed query goes into the in-memory definition row only; it reaches
                    ' the database when cmdSave is used.
                    For count = 0 To DVdefs.Count - 1
                        If (DVdefs(count)("ImportDefNo") = Fnum) Then
                            DVdefs(count)("Query") = Trim(QueryBox.Text)
                            Exit For
                        End If
                    Next count
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The file is released however the test ends.
            If tf IsNot Nothing Then tf.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a definition row in memory with the next free number and default values; it is stored
    ''' only by cmdSave.
    ''' </summary>
    Private Sub cmdAddDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddDef.Click
        Try
            Dim NewRow As DataRow
            Dim count, Hmax As Integer

            'Find the highest value for ImportDefNo
            Hmax = 0
            ' The new number is the highest existing ImportDefNo plus 1. For example, numbers 1, 3
            ' and 7 give 8, and an empty table gives 1.
            For count = 0 To DVdefs.Count - 1
                If DVdefs(count)("ImportDefNo") > Hmax Then
                    Hmax = DVdefs(count)("ImportDefNo")
                End If
            Next count
            Hmax = Hmax + 1

            'Create the new row and add it to the definitions
            NewRow = DSdefs.Tables(0).NewRow      'Create a new row in the table
            NewRow("ImportDefNo") = Hmax              'Set the ID
            NewRow("ImportName") = "Measure Query " + Hmax.ToString
            ' By the frequency list on the form, the default Frequency of 1 means daily at
            ' midnight.
            NewRow("DatadestNo") = 1
            NewRow("Query") = "Select * From Jobs Where (Finished = 0);"
            NewRow("Frequency") = 1
            DSdefs.Tables(0).Rows.Add(NewRow)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps Grid2 and QueryBox in step with the Grid1 row being entered. Outside loading, this is
    ''' the only place the form-level field view gets its filter.
    ''' </summary>
    Private Sub Grid1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid1.CellEnter
        If Not LoadBusy Then
            Try
                If Grid1.CurrentRow Is Nothing Then Exit Sub

                DVFields.RowFilter = "ImportDefNo = " + Grid1.CurrentRow.Cells("ImportDefNo").Value.ToString

                ' Entering any cell reloads QueryBox from the row, so unsaved query text typed in
                ' QueryBox is replaced.
                QueryBox.Text = Grid1.CurrentRow.Cells("Query").Value
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Sends each dataset back through the service only when it holds changed, added or deleted
    ''' rows, and reports the counts returned.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim Changed As Integer
            Dim Added As Integer
            Dim Deleted As Integer
            Dim TstStr As String
            Dim Dv As DataView
            Dim TrueUpd As Boolean
            Dim Numrows As String
            TrueUpd = False
            ' A row still in edit (a cell typed and its row not left) is ended, so its change is
            ' counted and sent.
            Me.BindingContext(DVdefs).EndCurrentEdit()
            Me.BindingContext(DVFields).EndCurrentEdit()

            ' Each view filters by one row state; deleted rows are counted only through the
            ' Deleted state.
            Dv = New DataView(DSdefs.Tables(0), "", "", DataViewRowState.ModifiedCurrent)
            Changed = Dv.Count
            Dv = New DataView(DSdefs.Tables(0), "", "", DataViewRowState.Added)
            Added = Dv.Count
            Dv = New DataView(DSdefs.Tables(0), "", "", DataViewRowState.Deleted)
            Deleted = Dv.Count

            ' Definitions, like field mapping lines, are sent only when some are changed, added or
            ' deleted.
            If Changed > 0 Or Added > 0 Or Deleted > 0 Then
                NumRows = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, SQLdefs, DSdefs)
                TstStr = NumRows.ToString + " Import definitions updated."
                MsgBox(TstStr)
                ' Accepting after the update resets every row state, so the same rows are not
                ' counted or sent again on the next save.
                DSdefs.AcceptChanges()
                TrueUpd = True
            End If

            Dv = New DataView(DSFields.Tables(0), "", "", DataViewRowState.ModifiedCurrent)
            Changed = Dv.Count
            Dv = New DataView(DSFields.Tables(0), "", "", DataViewRowState.Added)
            Added = Dv.Count
            Dv = New DataView(DSFields.Tables(0), "", "", DataViewRowState.Deleted)
            Deleted = Dv.Count

            If Changed > 0 Or Added > 0 Or Deleted > 0 Then
                NumRows = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, SQLfields, DSFields)
                TstStr = NumRows.ToString + " Field map lines updated."
                MsgBox(TstStr)
                DSFields.AcceptChanges()
                TrueUpd = True
            End If

            ' TrueUpd is set when either dataset was sent.
            If Not TrueUpd Then MsgBox("Nothing to save")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a field-map row for the FieldList choice to the selected definition, unless that name
    ''' is already mapped there.
    ''' </summary>
    Private Sub cmdAddField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddField.Click
        Dim count As Integer
        Dim Hmax As Integer = 0
        Dim Aname As String
        Dim AlreadyMapped As Boolean = False
        Dim TstStr As String
        Dim NewRow As DataRow

        Try
            If Grid1.CurrentRow Is Nothing Then
                MsgBox("Please define the measurement definition first.")
                Exit Sub
            End If

            Aname = FieldList.SelectedItem
            ' DVFields is filtered to the selected definition, so the duplicate check and the
            ' highest FieldNo cover only that definition's rows.
            For count = 0 To DVFields.Count - 1
                If DVFields(count)("JobsFieldName") = Aname Then
                    AlreadyMapped = True
                    Exit For
                End If

                If DVFields(count)("FieldNo") > Hmax Then
                    Hmax = DVFields(count)("FieldNo")
                End If
            Next count
            ' FieldNo is computed here as the highest FieldNo in this definition plus 1. For
            ' example, rows 1, 2 and 5 give 6, and no rows give 1.
            Hmax = Hmax + 1

            If AlreadyMapped Then
                TstStr = "'" + Aname + "' is already in the mapping list."
                MsgBox(TstStr)
            Else
                NewRow = DSFields.Tables(0).NewRow          'Create a new row in the table
                NewRow("ImportDefNo") = Grid1.CurrentRow.Cells("ImportDefNo").Value
                NewRow("FieldNo") = Hmax              'Get the ID of the mapping table, this is an autoincrement
                NewRow("JobsFieldName") = Aname
                ' A SetColNo of -1 makes DoImport take the value from Formula instead of from a
                ' column of the loaded set.
                NewRow("SetColNo") = -1
                NewRow("Formula") = ""
                DSFields.Tables(0).Rows.Add(NewRow)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' MustCancel allows cancelling existing jobs that the mapping finds, and MustImport allows
    ''' creating Jobs rows. Rows selected in Grid3 narrow the work to those records.
    ''' </summary>
    Private Sub DoImport(ByVal MustCancel As Boolean, ByVal MustImport As Boolean)
        Dim JobIdColNo As Integer = (-1)
        Dim JobTypeIDColNo As Integer = (-1)
        Dim CancelAfterMap As Boolean
        Dim MustSubmit As Boolean = False
        Dim NumMapped, ExportHits As Integer
        ExportHits = 0
        Dim count, row, res, jobtypeid, marknewjobs, FieldCount, NewJobs As Integer
        Dim SerialNo As String
        Dim TstStr, TstVal As String
        Dim JobsRow As DataRow
        Dim FieldRS, JobTypeRS, LoadedSetRS As DataSet
        Dim col As Integer
        Dim HeaderID As String
        Dim DbFldName As String
        Dim Formula, InfoHeader, FormulaVal, AddStr As String
        Dim IhStr, SqlJTypes As String
        Dim dSet, NameID As Integer
        Dim FieldName As String
        Dim iVal As Integer
        Dim NeedsNewJob As Boolean
        Dim StartTime As DateTime
        Dim AddCoUnique As UniqueConstraint
        Dim Cols() As DataColumn

        Try
            If LoadedSetNo < 1 Then
                MsgBox("No measurement set loaded")
                Exit Sub
            End If
            ' The loaded set is mapped with its own definition's field map, whichever definition is
            ' selected now. This local DVFields hides the form's DVFields in this method.
            Dim DVFields As New DataView(DSFields.Tables(0), "ImportDefNo = " + LoadedSetNo.ToString, "ImportDefNo", DataViewRowState.CurrentRows)

            'Find the premise ID on the selected type
            For count = 0 To DVFields.Count - 1
                If DVFields(count)("JobsFieldName") = "PremiseID" Then
                    JobIdColNo = DVFields(count)("SetColNo")
                    Exit For
                End If
            Next count

            If JobIdColNo < 0 Then
                MsgBox("Field mapping for PremiseID not found.")
                Exit Sub
            End If

            'Find the JobTypeID because JobTemplates records must be pre-selected
            For count = 0 To DVFields.Count - 1
                If DVFields(count)("JobsFieldName") = "JobTypeID" Then
                    JobTypeIDColNo = DVFields(count)("SetColNo")
                    If JobTypeIDColNo < 0 Then
                        jobtypeid = Val(DVFields(count)("Formula"))
                        If jobtypeid < 1 Then
                            MsgBox("The JobtypeID must be defined in the Translation Formula of field mapping")
                            Exit Sub
                        End If
                    End If
                    Exit For
                End If
            Next count

            'Check for valid JobtypeIDs if specified with mapping
            If JobTypeIDColNo >= 0 Then
                JobTypeRS = New DataSet
                SqlJTypes = "Select JobTypeID, JobType From JobTypes;"
                JobTypeRS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SqlJTypes)
                If Not CheckForValidJobTypes(DSMeasured, JobTypeRS, JobTypeIDColNo) Then
                    MsgBox("The Mapped field for JobTypeID does not contain valid JobTypeIDs")
                    Exit Sub
                End If
            End If

            'Check to see if the ColumnConstraint was already added
            If DSMeasured.Tables(0).Constraints.Count = 0 Then
                'Define the unique constraint field
                ReDim Cols(0)
                Cols(0) = DSMeasured.Tables(0).Columns.Item(JobIdColNo)
                AddCoUnique = New UniqueConstraint(Cols)
                DSMeasured.Tables(0).Constraints.Add(AddCoUnique)
            End If


            'Determine which rows to select
            If MustCancel Then
                If Grid3.SelectedRows.Count > 0 Then
                    MustSubmit = True
                    CancelAfterMap = False
                Else
                    MustSubmit = False
                    CancelAfterMap = True
                End If
            Else
                CancelAfterMap = False
                If Grid3.SelectedRows.Count > 0 Then MustSubmit = True
            End If

            'Now map the dataset to existing jobs so that Mapped_JobNo is determined for existing jobs
            NumMapped = MapExistingJobs(DSMeasured, JobIdColNo, LoadedSetNo, CancelAfterMap)
            If CancelAfterMap Then
                'Export the cancelled jobs
                ExportHits = ExportCancelled()
            End If

            ' The map-only and cancel-only buttons stop here, after mapping and any export.
            If Not MustImport Then Exit Sub

            'Create a record for every unmapped record
            LoadedSetRS = New DataSet
            FieldRS = New DataSet
            Dim JobsSQL As String = "Select JobTypeID, HeaderID, InfoHeader FROM JobTemplates;"
            FieldRS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, JobsSQL)
            'Get the fieldnames
            JobsSQL = "Select * from Jobs Where (JobNo = 0);"
            ' Only the Jobs structure is kept; the rows are cleared so that every row later sent
            ' is a new one.
            LoadedSetRS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, JobsSQL)
            LoadedSetRS.Tables(0).Rows.Clear()

            For row = 0 To DSMeasured.Tables(0).Rows.Count - 1
                NeedsNewJob = False
                ' The premise ID is taken as text so it can be compared with Grid3 cell text in
                ' GetSelectedRowNo.
                SerialNo = DSMeasured.Tables(0).Rows(row)(JobIdColNo).ToString

                If MustSubmit Then
                    res = GetSelectedRowNo(SerialNo, JobIdColNo)
                    If res >= 0 Then
                        ' A record needs a new job only when Mapped_JobNo is null or 0, meaning it
                        ' matched no existing job. In submit mode its premise ID must also be
                        ' among Grid3's selected rows.
                        If IsDBNull(DSMeasured.Tables(0).Rows(row)("Mapped_JobNo")) Then
                            NeedsNewJob = True
                        ElseIf DSMeasured.Tables(0).Rows(row)("Mapped_JobNo") = 0 Then
                            NeedsNewJob = True
                        End If
                    End If
                Else
                    If IsDBNull(DSMeasured.Tables(0).Rows(row)("Mapped_JobNo")) Then
                        NeedsNewJob = True
                    ElseIf DSMeasured.Tables(0).Rows(row)("Mapped_JobNo") = 0 Then
                        NeedsNewJob = True
                    End If
                End If

                If NeedsNewJob Then
                    JobsRow = LoadedSetRS.Tables(0).NewRow

                    'Copy the remote data to the job record
                    AddStr = ""
                    For count = 0 To DVFields.Count - 1
                        DbFldName = DVFields(count)("JobsFieldName")
                        col = DVFields(count)("SetColNo")
                        If IsDBNull(DVFields(count)("Formula")) Then
                            Formula = ""
                        Else
                            Formula = DVFields(count)("Formula")
                        End If

                        ' Header mappings do not fill a Jobs column. Each one appends
                        ' "HeaderID=value|" to JobInfo; for example, header ID 5 with value abc
                        ' adds "5=abc|".
                        If DbFldName.StartsWith("ih_id") Then
                            IhStr = Trim(Mid(DbFldName, 8))
                            ' With a mapped JobTypeID column the type comes from this record.
                            ' Otherwise it is the number from the Formula found earlier, or 0 if
                            ' JobTypeID has no mapping at all.
                            If JobTypeIDColNo >= 0 Then
                                jobtypeid = DSMeasured.Tables(0).Rows(row)(JobTypeIDColNo)
                            End If
                            HeaderID = GetHeaderID(FieldRS, jobtypeid, IhStr)
                            AddStr &= HeaderID & "="
                            ' For each mapping, a SetColNo of 0 or more copies that set column.
                            ' Otherwise a Formula of NOW or TODAY (any case) gives the current
                            ' time or date, and any other text goes to ParseFormula with the whole
                            ' record.
                            If col >= 0 Then
                                FormulaVal = DSMeasured.Tables(0).Rows(row)(col).ToString
                            Else
                                If UCase(Formula) = "NOW" Then
                                    FormulaVal = Now.ToString
                                ElseIf UCase(Formula) = "TODAY" Then
                                    FormulaVal = Today.ToShortDateString
                                Else
                                    FormulaVal = ParseFormula(Formula, DSMeasured.Tables(0).Rows(row))
                                End If
                            End If
                            AddStr &= FormulaVal + "|"
                        Else
                            If col >= 0 Then
                                JobsRow(DbFldName) = DSMeasured.Tables(0).Rows(row)(col)
                            Else
                                If UCase(Formula) = "NOW" Then
                                    JobsRow(DbFldName) = Now
                                ElseIf UCase(Formula) = "TODAY" Then
                                    JobsRow(DbFldName) = Today
                                Else
                                    JobsRow(DbFldName) = ParseFormula(Formula, DSMeasured.Tables(0).Rows(row))
                                End If
                            End If
                        End If
                    Next count

                    ' These three columns are set after the mapped fields, so they replace any
                    ' mapped values; they are also the ones LoadFnames keeps off the mapping list.
                    JobsRow("JobInfo") = AddStr
                    JobsRow("ImportDefNo") = LoadedSetNo
                    JobsRow("JobStatus") = "NEW"
                    LoadedSetRS.Tables(0).Rows.Add(JobsRow)
                End If
            Next
            If LoadedSetRS.Tables(0).Rows.Count > 0 Then
                ' The Jobs select is the update command, and all rows in this dataset are new, so
                ' the returned count is the number of jobs created.
                NewJobs = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, JobsSQL, LoadedSetRS)
            Else
                NewJobs = 0
            End If

            TstStr = NumMapped.ToString + " existing jobs cancelled."
            TstStr &= vbCrLf & NewJobs.ToString + " new jobs created."
            TstStr &= vbCrLf & ExportHits.ToString + " Export functions performed on cancelled jobs."
            MsgBox(TstStr)
            'Now map the dataset to existing jobs again
            NumMapped = MapExistingJobs(DSMeasured, JobIdColNo, LoadedSetNo, False)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Imports the loaded set, cancelling existing jobs only when the definition's frequency code
    ''' is below 100.
    ''' </summary>
    Private Sub CmdCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCreate.Click
        ' The selected row's frequency applies only when the loaded definition cannot be found in
        ' DVdefs.
        Dim Freq As Integer = CInt(Grid1.CurrentRow.Cells("Frequency").Value)
        ' The loaded set is imported with its own definition's frequency.
        Dim LoadedDef As Integer = DVdefs.Find(LoadedSetNo)
        If LoadedDef >= 0 Then Freq = CInt(DVdefs(LoadedDef)("Frequency"))
        If Freq < 100 Then
            DoImport(True, True)
        Else
            DoImport(False, True)
        End If
    End Sub

    ''' <summary>
    ''' Returns the index of the matching row within Grid3's selection, not within the table, or -1
    ''' when no selected row has that premise ID in the given column.
    ''' </summary>
    Private Function GetSelectedRowNo(ByVal PremiseID As String, ByVal PremiseColNo As Integer) As Integer
        Dim count, row As Integer
        row = -1
        For count = 0 To Grid3.SelectedRows.Count - 1
            If Grid3.SelectedRows(count).Cells(PremiseColNo).Value.ToString = PremiseID Then
                row = count
                Exit For
            End If
        Next count
        GetSelectedRowNo = row
    End Function

    Private Sub Grid1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Grid1.MouseDown
        Dim RecStr As String

        If Grid1.CurrentRow Is Nothing Then Exit Sub
        ' Presses on the header area do not start a drag.
        If e.Y < Grid1.ColumnHeadersHeight Then Exit Sub
        'GRIDSTRING is used for carrieng the datagridview row to a table.
        RecStr = "ImportDef" + "|" + Grid1.CurrentRow.Cells(0).Value.ToString  'The import definition number
        ' The drag payload is the text "ImportDef|" followed by the definition number, for example
        ' "ImportDef|4".
        Grid1.DoDragDrop(RecStr, DragDropEffects.Copy)
    End Sub

    Private Sub cmdMapOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMapOnly.Click
        ' Fills Mapped_JobNo without cancelling, exporting or creating jobs.
        DoImport(False, False)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Runs the cancel path with no import: with no Grid3 selection, matched jobs are cancelled
        ' and exported, but no new jobs are created.
        DoImport(True, False)
    End Sub
End Class
