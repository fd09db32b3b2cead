' Lists completed jobs with their job types, lets the user filter, export and delete them, and
' runs the rules that turn completed jobs into follow-up jobs. The form load fills the DataSet DS,
' binds the sorted view DV to Grid1, and lists every column in Grid2 as a show/hide checkbox.
' SetFilter then narrows DV by job type and by whether NextJobNo is set. The export buttons, the
' rule run and the reactivate button all read rows through DV. After they change the database they
' call RefreshGrid and then SetFilter, because a rebuilt view starts with no filter.
Option Explicit On
Imports FlowBackOffice.Module1
Imports FlowBackOffice.JobCardModule
Imports FlowBackOffice.DBAccess
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Xml
Imports System.IO
Public Class frmExportvb
    ''' <summary>
    ''' Holds the result of the jobs query; RefreshGrid replaces it with a new DataSet each time.
    ''' </summary>
    Dim DS As DataSet
    ''' <summary>
    ''' The sorted, filtered view that Grid1 shows; all export, delete and rule loops walk this
    ''' view, so they act only on rows that pass the current filter.
    ''' </summary>
    Dim DV As DataView
    Dim DVtemplate As DataView
    Dim Mytable As DataTable
    ''' <summary>
    ''' SetFilter does nothing while this is True.
    ''' </summary>
    Dim LoadBusy As Boolean  ' true when loading values into a screen


    ''' <summary>
    ''' Builds the grid from the jobs query and builds Grid2 with one row per query column, so Grid2
    ''' row i describes Grid1 column i; Grid2_CellEndEdit and the CSV export depend on that
    ''' one-to-one index match.
    ''' </summary>
    Private Sub frmExportvb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim col As Integer
        Dim Fieldname As String
        Dim Sql As String
        Dim i As Integer

        ' Load data
        DS = New DataSet

        ' The select puts JobType first, so grid column 0 is the type name and column 1 is the
        ' first column of Jobs.
        Sql = "SELECT JobTypes.JobType, Jobs.*"
        Sql = Sql & " FROM Jobs INNER JOIN JobTypes ON Jobs.JobTypeID = JobTypes.JobTypeID"
        Sql = Sql & " WHERE (Jobs.CompleteDate > 2);"
        DS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, Sql)

        DV = New DataView(DS.Tables(0), "", "JobNo", DataViewRowState.CurrentRows)
        Grid1.DataSource = DV


        ' load data in grid2
        For col = 0 To DS.Tables(0).Columns.Count - 1
            Fieldname = DS.Tables(0).Columns(col).ColumnName

            ' Grid2 cell 0 holds the column name and cell 1 the visible flag; the same flag sets
            ' the matching Grid1 column, so the two grids start out in step.
            Grid2.Rows.Add()
            i = Grid2.Rows.Count - 1

            Grid2.Rows(i).Cells(0).Value = Fieldname

            If IsDefaultField(Fieldname) = True Then
                Grid2.Rows(i).Cells(1).Value = True
                Grid1.Columns(col).Visible = True
            Else
                Grid2.Rows(i).Cells(1).Value = False
                Grid1.Columns(col).Visible = False
            End If
        Next


        ' Load jobtypes
        LoadJobTypes()

    End Sub

    ''' <summary>
    ''' Columns named here start visible in Grid1 and checked in Grid2; any other name starts
    ''' hidden. The match is exact and case-sensitive.
    ''' </summary>
    Private Function IsDefaultField(ByVal Fieldname As String) As Boolean
        Select Case Fieldname
            Case "JobType"
                Return True
            Case "JobNo"
                Return True
            Case "Building"
                Return True
            Case "UnitNo"
                Return True
            Case "AccountNo"
                Return True
            Case "ImportDefNo"
                Return True
            Case "AssignedTo"
                Return True
            Case "CompleteDate"
                Return True
            Case "NextJobNo"
                Return True
            Case "JobInfo"
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' The query returns each type that has at least one job meeting the same completion condition
    ''' as the grid query, so the list offers only types that can appear in the grid.
    ''' </summary>
    Private Sub LoadJobTypes()
        ' Loads the job types combo
        Dim Sql As String
        Dim dv1 As DataView
        Dim TypeDS As DataSet
        Dim dr As DataRow

        Sql = "SELECT DISTINCT JobTypes.JobTypeID, JobTypes.Jobtype"
        Sql = Sql & " FROM Jobs INNER JOIN JobTypes ON Jobs.JobTypeID = JobTypes.JobTypeID"
        Sql = Sql & " WHERE (Jobs.CompleteDate > 2);"
        TypeDS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, Sql)

        ' Add a blank row (all types):
        dr = TypeDS.Tables(0).NewRow
        dr("JobTypeID") = 0
        dr("JobType") = "All Job Types"
        TypeDS.Tables(0).Rows.Add(dr)

        dv1 = New DataView(TypeDS.Tables(0), "", "JobType", DataViewRowState.CurrentRows)
        ' Each list item is a DataRowView, so SetFilter reads item index 0 as JobTypeID and index
        ' 1 as JobType, in the order of the select above.
        TypeList.DataSource = dv1
        TypeList.DisplayMember = "JobType"

    End Sub


    ''' <summary>
    ''' Reruns the grid query and binds a fresh view. The new view has no RowFilter, so callers must
    ''' call SetFilter afterwards. Any error is shown in a message box and leaves the grid as it
    ''' was.
    ''' </summary>
    Private Sub RefreshGrid()
        Dim Sql As String

        Try
            ' Reload the grid
            DS.Tables(0).Rows.Clear()
            DS = New DataSet


            Sql = "SELECT JobTypes.JobType, Jobs.*"
            Sql = Sql & " FROM Jobs INNER JOIN JobTypes ON Jobs.JobTypeID = JobTypes.JobTypeID"
            Sql = Sql & " WHERE (Jobs.CompleteDate > 2);"
            DS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, Sql)

            DV = New DataView(DS.Tables(0), "", "JobNo", DataViewRowState.CurrentRows)
            Grid1.DataSource = DV

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        RefreshGrid()
        SetFilter()


    End Sub

    ''' <summary>
    ''' A click on grid column 1 opens a job window for the number in that cell; JobNo is assigned
    ''' after Show, so that form receives it once it is already displayed.
    ''' </summary>
    Private Sub Grid1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid1.CellContentClick
        Dim JobNo As Integer

        If e.RowIndex >= 0 Then
            If e.ColumnIndex = 1 Then
                JobNo = CInt(Grid1.Rows(e.RowIndex).Cells(1).Value)
                Dim f As New frmShowJob
                f.MdiParent = frmMDI
                f.Show()
                f.JobNo = JobNo
            End If
        End If


    End Sub

    ''' <summary>
    ''' Rebuilds DV.RowFilter from the type list and the show-done checkbox. For example, type
    ''' "O'Neil" with the box checked gives "(JobType = 'O''Neil') AND (NextJobNo &gt;= 0)"; the
    ''' "All Job Types" row with the box cleared gives "NextJobNo is Null".
    ''' </summary>
    Private Sub SetFilter()
        Dim filter As String
        Dim type As String

        If LoadBusy = False Then
            type = CStr(TypeList.SelectedItem(1))
            ' JobTypeID 0 is the added "All Job Types" row, so no type condition is added.
            If TypeList.SelectedItem(0) = 0 Then
                filter = ""
            Else
                filter = "(JobType = '" & type.Replace("'", "''") & "')"
            End If

            ' Checked shows jobs whose NextJobNo has been set (0 or a follow-up job number);
            ' cleared shows only jobs not yet processed, where NextJobNo is null.
            If CheckShowDone.Checked = True Then
                If filter = "" Then
                    filter = "NextJobNo >= 0"
                Else
                    filter = filter & " AND (NextJobNo >= 0)"
                End If
            Else
                If filter = "" Then
                    filter = "NextJobNo is Null"
                Else
                    filter = filter & " AND (NextJobNo is Null)"
                End If
            End If
            DV.RowFilter = filter

            ' Both export buttons appear only while processed jobs are shown, so only jobs that
            ' already have NextJobNo set can be exported and deleted.
            If CheckShowDone.Checked = True Then
                cmdExportCSV.Visible = True
                cmdExportXML.Visible = True
            Else
                cmdExportCSV.Visible = False
                cmdExportXML.Visible = False
            End If
        End If
    End Sub

    Private Sub TypeList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TypeList.SelectedIndexChanged
        SetFilter()
    End Sub

    ''' <summary>
    ''' Writes the filtered rows to an XML file and then offers to delete those jobs from the
    ''' database. An empty view or an empty file name stops before anything is written.
    ''' </summary>
    Private Sub cmdExportXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportXML.Click
        Dim Sql As String
        Dim dt As DataTable
        Dim JobNo As Integer
        Dim i As Integer
        Dim text As String

        Try
            If DV.Count < 1 Then
                MsgBox("Nothing to export")
                Exit Sub
            End If

            ' The default file name is the selected type's name, so "All Job Types" is offered
            ' when no type is chosen.
            Sql = InputBox("Name of export:", "XML File", CStr(TypeList.SelectedItem(1)))
            If Sql = "" Then
                Exit Sub
            End If

            ' ToTable copies only the rows that pass the current filter, in JobNo order, with all
            ' columns, including those hidden in the grid.
            dt = DV.ToTable
            dt.WriteXml(Sql)

            text = "OK to delete the exported lines from the database?"
            If MsgBox(text, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                ' DV is a local view, so deleting through ExecuteXML does not remove its rows and
                ' the loop indices stay valid; each job is deleted by its own statement.
                For i = 0 To DV.Count - 1
                    JobNo = CInt(DV.Item(i).Item("JobNo"))
                    ' IsAccess picks the Access form "Delete * From"; otherwise the plain "Delete
                    ' From" form is used.
                    If IsAccess = True Then
                        Sql = "Delete * From Jobs Where (JobNo = " & JobNo.ToString & ");"
                    Else
                        Sql = "Delete From Jobs Where (JobNo = " & JobNo.ToString & ");"
                    End If
                    ExecuteXML(Sql)
                Next
                MsgBox("Records deleted.")

            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the visible grid columns of the filtered rows to a CSV file and then offers the same
    ''' per-job delete as the XML export. The user must confirm the row count and may change the
    ''' file name.
    ''' </summary>
    Private Sub cmdExportCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportCSV.Click
        Dim Sql As String
        Dim i, col As Integer
        Dim JobNo As Integer
        Dim text As String
        Dim coltype As Type
        Dim filename As String
        Dim row As String


        Try
            If DV.Count < 1 Then
                MsgBox("Nothing to export")
                Exit Sub
            End If

            text = "OK to export " & DV.Count.ToString & " rows?"
            If MsgBox(text, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                Exit Sub
            End If

            ' Month and day are appended without zero padding, so month 3 and day 7 add "37" after
            ' the year.
            filename = "PSPtask_Export_" & Today.Year.ToString & Today.Month.ToString & Today.Day.ToString

            filename = InputBox("Name of export:", "CSV File", filename)
            If filename = "" Then
                Exit Sub
            End If

            coltype = Type.GetType("System.String")

            ' Column 0 (JobType) is always written, even when hidden. Other columns are written
            ' only when visible in Grid1, and the data rows apply the same test, so headers and
            ' values stay aligned.
            row = """" & Grid1.Columns(0).HeaderText & """"
            For col = 1 To Grid1.Columns.Count - 1
                If Grid1.Columns(col).Visible = True Then
                    row = row & ",""" & Grid1.Columns(col).HeaderText & """"
                End If
            Next
            ' WriteAllText replaces any existing file of that name; the data rows are then
            ' appended one line at a time.
            File.WriteAllText(filename, row & vbCrLf)

            For i = 0 To DV.Count - 1
                row = DV.Item(i).Item(0).ToString
                For col = 1 To Grid1.Columns.Count - 1
                    If Grid1.Columns(col).Visible = True Then
                        ' The grid column index is used on the view's table, which relies on Grid1
                        ' columns being in table order. Value types are written bare and all other
                        ' types are wrapped in double quotes.
                        If DV.Table.Columns(col).DataType.IsValueType Then
                            row = row & "," & DV.Item(i).Item(col).ToString
                        Else
                            row = row & ",""" & DV.Item(i).Item(col).ToString & """"
                        End If

                    End If
                Next
                File.AppendAllText(filename, row & vbCrLf)
            Next

            text = "OK to delete the exported lines from the database?"
            If MsgBox(text, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                For i = 0 To DV.Count - 1
                    JobNo = CInt(DV.Item(i).Item("JobNo"))
                    If IsAccess = True Then
                        Sql = "Delete * From Jobs Where (JobNo = " & JobNo.ToString & ");"
                    Else
                        Sql = "Delete From Jobs Where (JobNo = " & JobNo.ToString & ");"
                    End If
                    ExecuteXML(Sql)
                Next
                MsgBox("Records deleted.")

            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the shared job card viewer for the current row, taking the job number from grid column
    ''' 1.
    ''' </summary>
    Private Sub cmdShowJob_Click(sender As System.Object, e As System.EventArgs) Handles cmdShowJob.Click
        Dim JobNo As Integer

        If Grid1.RowCount <= 0 Then
            Exit Sub
        End If

        If Grid1.CurrentRow Is Nothing Then Exit Sub

        JobNo = CInt(Grid1.CurrentRow.Cells(1).Value)
        frmHTMLview.MdiParent = frmMDI
        frmHTMLview.Show()
        frmHTMLview.WindowState = FormWindowState.Normal
        frmHTMLview.BringToFront()
        frmHTMLview.LoadJobCard(JobNo, False)
    End Sub

    ''' <summary>
    ''' Runs the business rules over the completed jobs in DV, or only over the selected grid rows
    ''' if any are selected. For each job it may queue a follow-up job, call external export
    ''' functions, or mark the job as done. It then saves the queued jobs, links each old job to its
    ''' follow-up, and refreshes the grid.
    ''' </summary>
    Private Sub cmdBrules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrules.Click
        Dim fromJob As Integer
        Dim fromJobType As Integer
        Dim rs1 As New DataView
        Dim JobInfo As String
        Dim NextJobNo As Integer
        Dim NewJobCount As Integer = 0
        Dim ExportTotal As Integer
        Dim sql As String
        Dim futureJobs As DataSet
        Dim newrow As DataRow
        Dim i As Integer
        Dim SelectedOnly As Boolean
        Dim DoLine As Boolean
        Dim JobInfoParts() As JobInfoField
        Dim p As Integer

        ExportTotal = 0
        SelectedOnly = False

        Try
            ' When any row is selected, row i of Grid1 is tested against DV(i), which relies on
            ' the grid listing rows in the view's order.
            If Grid1.SelectedRows.Count > 0 Then
                SelectedOnly = True
            End If

            ' Load the jobs table with any new job
            sql = "Select Jobs.*"
            sql = sql & " FROM Jobs WHERE (JobNo=0);"
            futureJobs = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sql)
            futureJobs.Tables(0).Clear()

            ' Loop through completed jobs
            For i = 0 To DV.Count - 1
                fromJob = CInt(DV(i)("JobNo"))

                ' If line is selected move on
                DoLine = False
                If SelectedOnly = True Then
                    If Grid1.Rows(i).Selected = True Then
                        DoLine = True
                    End If
                Else
                    DoLine = True
                End If

                If DoLine = True Then
                    fromJobType = CInt(DV(i)("JobTypeID"))

                    ' A null NextJobNo becomes -1. Below, "<= 0" (null or marked done) allows the
                    ' follow-up check, and "< 0" (null only) allows the export, so a job marked 0
                    ' is never exported twice.
                    If IsDBNull(DV(i)("NextJobNo")) Then
                        NextJobNo = -1 ' null
                    Else
                        NextJobNo = CInt(DV(i)("NextJobNo"))
                    End If
                    If IsDBNull(DV(i)("JobInfo")) Then
                        JobInfo = ""
                    Else
                        JobInfo = CStr(DV(i)("JobInfo"))
                    End If

                    Dim createnew As Boolean = False
                    Dim newtype As Integer = 0
                    Dim daystonew As Integer = 0

                    ' Check if follow-up job needed
                    If NextJobNo <= 0 Then
                        Dim cardinfo As String()
                        If JobInfo = "" Then
                            cardinfo = New String() {"."}
                        Else
                            ' JobInfo is parsed as "id=value" pieces separated by "|". With more
                            ' than one piece the last piece is dropped: "3=Yes|5=No|" splits into
                            ' three pieces but gives two parts, 3/"Yes" and 5/"No". With a single
                            ' piece, one part is made and filled only if that piece has "=".
                            cardinfo = Split(JobInfo, "|")
                        End If
                        Dim InfoLink As Integer
                        If cardinfo.Length > 1 Then
                            ReDim JobInfoParts(cardinfo.Length - 2)
                        Else
                            ReDim JobInfoParts(0)
                            JobInfoParts(0).HeaderID = 0
                            JobInfoParts(0).InfoValue = ""
                        End If
                        For p = 0 To UBound(JobInfoParts)
                            InfoLink = InStr(1, cardinfo(p), "=", CompareMethod.Text)
                            If InfoLink > 0 Then
                                ' Val reads the digits before "=" as the header id; a piece
                                ' without "=" keeps HeaderID 0 and an empty value.
                                JobInfoParts(p).HeaderID = CInt(Val(Mid(cardinfo(p), 1, InfoLink - 1)))
                                JobInfoParts(p).InfoValue = Mid(cardinfo(p), InfoLink + 1)
                            End If
                        Next

                        ' See if there is a Brule for this conversion:
                        sql = "SELECT RuleNo, ToJobTypeID, HeaderID, InfoValue, Method, DelayDays"
                        sql = sql & " FROM Brules WHERE (FromJobTypeID = " & fromJobType.ToString & ")"
                        sql = sql & " ORDER BY RuleNo;"

                        ' Rules for this job type are tested in RuleNo order. A part matches a
                        ' rule when its header equals the rule's header, or when the part's header
                        ' is 0, and RuleMatch accepts the upper-cased values with the rule's
                        ' method. The first matching rule sets the new type and delay and ends the
                        ' search.
                        If OpenRSreadOnly(rs1, sql) = True Then
                            For rules As Integer = 0 To rs1.Count - 1
                                For p = 0 To UBound(JobInfoParts)
                                    If JobInfoParts(p).HeaderID = rs1(rules)("HeaderID") _
                                            Or JobInfoParts(p).HeaderID = 0 Then
                                        If RuleMatch(UCase(JobInfoParts(p).InfoValue), _
                                                UCase(rs1(rules)("InfoValue")), _
                                                CStr(rs1(rules)("Method"))) Then
                                            createnew = True
                                            newtype = CInt(rs1(rules)("ToJobTypeID"))
                                            daystonew = CInt(rs1(rules)("DelayDays"))
                                            Exit For
                                        End If
                                    End If
                                Next
                                If createnew Then Exit For
                            Next
                        End If
                    End If

                    ' Do export. Only if not already exported
                    If NextJobNo < 0 Then
                        ' Export rules with ExportRuleNo below zero are left out. A rule with a
                        ' null HeaderID, InfoValue or Method applies to every job of its type;
                        ' otherwise the job's value for that header must pass RuleMatch.
                        sql = "SELECT ExportRuleNo, FunctionName, ParameterList, HeaderID, InfoValue, Method"

                        sql = sql & " FROM ExportRules WHERE (JobTypeID = " & fromJobType.ToString & ") and (ExportRuleNo >= 0)"
                        sql = sql & " ORDER BY ExportRuleNo;"
                        If OpenRSreadOnly(rs1, sql) = True Then
                            For rules As Integer = 0 To rs1.Count - 1
                                Dim ExportMatch As Boolean = False
                                Dim ExportFunction As String = CStr(rs1(rules)("FunctionName"))
                                Dim ParameterList As String = CStr(rs1(rules)("ParameterList"))
                                Dim HeaderID As Integer
                                Dim InfoValue As String
                                Dim Method As String
                                Dim JobInfoField As String
                                If IsDBNull(rs1(rules)("HeaderID")) Then
                                    HeaderID = 0
                                    ExportMatch = True
                                Else
                                    HeaderID = CInt(rs1(rules)("HeaderID"))
                                End If
                                If IsDBNull(rs1(rules)("InfoValue")) Then
                                    InfoValue = ""
                                    ExportMatch = True
                                Else
                                    InfoValue = CStr(rs1(rules)("InfoValue"))
                                End If
                                If IsDBNull(rs1(rules)("Method")) Then
                                    Method = ""
                                    ExportMatch = True
                                Else
                                    Method = CStr(rs1(rules)("Method"))
                                End If
                                If ExportMatch = False Then
                                    JobInfoField = GetInfoVal(JobInfo, HeaderID)
                                    ExportMatch = RuleMatch(JobInfoField, InfoValue, Method)
                                End If
                                If ExportMatch = True Then
                                    ' If we get here we need to export this job
                                    ' Get the parameter list as an array of values
                                    Dim Parameters() As String
                                    Dim ParamVals() As String
                                    Dim ExportParams As String
                                    ExportParams = ""
                                    If Trim(ParameterList) = "" Then
                                        ExportParams = ""
                                    Else
                                        ' ParameterList is split on commas. An entry in brackets
                                        ' is a literal with its first and last characters removed,
                                        ' so "(ABC)" gives ABC. Any other entry is a field name
                                        ' looked up on the job.
                                        Parameters = Split(ParameterList, ",")
                                        ReDim ParamVals(UBound(Parameters))
                                        For p = 0 To UBound(Parameters)
                                            Parameters(p) = Trim(Parameters(p))
                                            If Parameters(p).StartsWith("(") Then
                                                ParamVals(p) = Mid(Parameters(p), 2, Len(Parameters(p)) - 2)
                                            Else
                                                ParamVals(p) = GetFieldValue(fromJob, Parameters(p))
                                                ' "ERR_NOT FOUND" is the lookup's not-found result.
                                                ' OK continues with that text as the value; Cancel
                                                ' leaves the whole method at once, so queued
                                                ' follow-up jobs are not saved, links are not set
                                                ' and the grid is not refreshed.
                                                If ParamVals(p) = "ERR_NOT FOUND" Then
                                                    sql = "Cannot find a value for field '" & Parameters(p) & "' In job " & fromJob.ToString
                                                    If MsgBox(sql, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        Next p
                                        ' The values are joined with commas in the same order as
                                        ' the list, and ExportTotal counts only calls where
                                        ' ExecuteExternal returns True.
                                        ExportParams = ParamVals(0)
                                        For p = 1 To UBound(Parameters)
                                            ExportParams = ExportParams & "," & ParamVals(p)
                                        Next
                                    End If
                                    ' Need to send values beginning with a '(' non-bracketed
                                    If ExecuteExternal(ExportFunction, ExportParams) Then ExportTotal = ExportTotal + 1
                                End If
                            Next
                        End If
                    End If


                    ' The job is read again from the database, and a follow-up is queued only if
                    ' it still exists there.
                    If createnew Then
                        ' Check not already exists
                        sql = "SELECT Jobs.*"
                        sql = sql & " FROM Jobs WHERE (JobNo=" & fromJob.ToString & ");"
                        Dim thisJob As DataSet
                        thisJob = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sql)
                        If thisJob.Tables(0).Rows.Count > 0 Then
                            ' Create the new job in the table
                            newrow = futureJobs.Tables(0).NewRow
                            ' Need consider how much to carry over, just date for now.
                            ' CHeck there is common field data
                            For p = 1 To thisJob.Tables(0).Columns.Count - 1
                                If IsTransferField(thisJob.Tables(0).Columns(p).ColumnName) Then
                                    If IsDBNull(thisJob.Tables(0).Rows(0).Item(p)) = False Then
                                        newrow(p) = thisJob.Tables(0).Rows(0).Item(p)
                                    End If
                                End If
                            Next p
                            newrow("JobTypeID") = newtype
                            newrow("JobStatus") = "NEW"
                            ' ReqDate counts from today, so a DelayDays of 14 puts the new job's
                            ' required date two weeks ahead.
                            newrow("ReqDate") = DateAdd(DateInterval.Day, daystonew, Today)
                            ' PrevJobNo records the source job; the link update after the loop
                            ' uses it to fill that job's NextJobNo once the new row has its
                            ' number.
                            newrow("PrevJobNo") = fromJob
                            newrow("JobInfo") = TransferLabels(fromJobType, newtype, thisJob.Tables(0).Rows(0)("JobInfo").ToString)
                            futureJobs.Tables(0).Rows.Add(newrow)

                            NewJobCount = NewJobCount + 1
                        End If
                    Else
                        ' set it as done (nothing to transfer!)
                        sql = "Update Jobs Set NextJobNo = 0 Where (JobNo = " & fromJob.ToString & ");"
                        ExecuteXML(sql)
                    End If
                End If
            Next ' completed job
            If NewJobCount > 0 Then
                ' save the new rows
                sql = "SELECT Jobs.*"
                sql = sql & " FROM Jobs WHERE (JobNo=0);"
                Dim AffectRows As Integer
                ' UpdateData is given the same JobNo 0 select and the table of added rows. If the
                ' returned count differs from the number queued, the user is told, but the method
                ' carries on.
                AffectRows = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, sql, futureJobs)
                If AffectRows <> NewJobCount Then
                    sql = AffectRows.ToString & " new jobs added, but " & NewJobCount.ToString & " rows were expected."
                    MsgBox(sql)
                End If
            End If


            ' Finally set all the previous job links in the db
            sql = "UPDATE Jobs AS Jobs_1 INNER JOIN Jobs ON Jobs_1.PrevJobNo = Jobs.JobNo SET Jobs.NextJobNo = [Jobs_1].[JobNo]"
            sql = sql & " WHERE (Jobs_1.PrevJobNo > 0);"
            ExecuteXML(sql)

            If NewJobsOpen Then
                frmNewJobs.Reload()
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Runs whether or not an error was caught, so the grid and the counts always reflect what
        ' was done before any failure.
        RefreshGrid()
        SetFilter()

        sql = NewJobCount.ToString & " follow-up jobs created."
        sql = sql & vbCrLf & ExportTotal.ToString & " external database updates performed."
        MsgBox(sql)
    End Sub


    ''' <summary>
    ''' Searches Grid1 from the top for a row whose column 1 equals JobNo and returns the first
    ''' index found, or -1.
    ''' </summary>
    Private Function FindGridIndex(ByVal JobNo As Integer) As Integer
        Dim i As Integer

        ' Returns the grid row with a given jobNo, or -1 if not found
        FindGridIndex = -1
        For i = 0 To Grid1.RowCount - 1
            If Grid1.Rows(i).Cells(1).Value = JobNo Then
                FindGridIndex = i
                Exit For
            End If
        Next


    End Function

    Private Sub cmdFollowUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Reapplies every Grid2 checkbox, not just the edited one, to the Grid1 column with the same
    ''' index.
    ''' </summary>
    Private Sub Grid2_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid2.CellEndEdit
        Dim i As Integer

        For i = 0 To Grid2.Rows.Count - 1
            Grid1.Columns(i).Visible = CBool(Grid2.Rows(i).Cells(1).Value)
        Next
    End Sub

    Private Sub CheckShowDone_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckShowDone.CheckedChanged
        SetFilter()
    End Sub


    ''' <summary>
    ''' Clearing CompleteDate makes the job fail the grid query's CompleteDate comparison, so it
    ''' drops out of this screen after the refresh and counts as not completed again.
    ''' </summary>
    Private Sub cmdMakenew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMakenew.Click
        ' Allows an old job to be reactivated
        ' by clearing the completed date
        Dim sql As String
        Dim jobno As Integer
        Dim text As String

        Try

            If Grid1.RowCount <= 0 Then
                Exit Sub
            End If

            If Grid1.CurrentRow Is Nothing Then Exit Sub

            jobno = CInt(Grid1.CurrentRow.Cells("JobNo").Value)
            text = "OK to set Job " & jobno.ToString & " as NOT Completed?"
            If MsgBox(text, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                Exit Sub
            End If

            sql = "Update Jobs set CompleteDate = Null Where (JobNo = " & jobno.ToString & ");"
            ExecuteXML(sql)

            RefreshGrid()
            SetFilter()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the shared active job card form for the current row. Unlike cmdShowJob, it reads the
    ''' job number from the column named JobNo rather than by position.
    ''' </summary>
    Private Sub cmdActiveJobcard_Click(sender As System.Object, e As System.EventArgs) Handles cmdActiveJobcard.Click
        Dim jobNo As Integer

        If Grid1.RowCount <= 0 Then
            Exit Sub
        End If

        If Grid1.CurrentRow Is Nothing Then Exit Sub

        jobNo = CInt(Grid1.CurrentRow.Cells("JobNo").Value)

        frmActiveJobCard.MdiParent = frmMDI
        frmActiveJobCard.Show()
        frmActiveJobCard.WindowState = FormWindowState.Normal
        frmActiveJobCard.BringToFront()

        frmActiveJobCard.LoadJobCard(jobNo)


    End Sub


End Class
