' Lists the open jobs (those with no CompleteDate) fetched through gXMLdbservice in Grid1, lets
' the user narrow them by job type, assigned person and due date, and acts on the selected rows:
' assign, reschedule, complete, delete, print, message or zone them. Load builds its state in a
' fixed order: the template and info tables, then the column list that Makevisible reads, then the
' job data in DS/DV, then the two filter lists, whose sorted views put an "All" row at index 0.
' Reload and each filter control run ReFilter, which rebuilds DV.RowFilter from all three
' controls. Assign, reschedule and complete re-select each job's row, edit it and pass the dataset
' to UpdateData, while delete sends SQL through ExecuteXML. Grid1 is then changed locally through
' its cells or DeleteRow rather than reloaded. Grid3 shows the decoded JobInfo of the current row,
' and the printed list uses the same decoding.
Imports System.Security.Permissions
Imports System.Web
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports System.Xml
Imports System.Xml.XPath
Imports System.Data.OleDb
Imports System.Runtime.InteropServices


Public Class frmNewJobs
    ''' <summary>
    ''' DS holds the open-jobs result and DV is Grid1's data source; both are replaced on each
    ''' Reload, so local changes such as zone numbers and DeleteRow removals last only until then.
    ''' </summary>
    Dim DS As DataSet      'a dataset
    Dim DV As DataView     'a dataview
    ''' <summary>
    ''' Names from open jobs plus an added " All Persons" row; DVpersons is its sorted view bound to
    ''' PersonsList, so a list index is also a row index of DVpersons, which CmdPrintList relies on.
    ''' </summary>
    Dim DSpersons As DataSet
    ''' <summary>
    ''' One row per Grid1 column (FieldName, IsVisible), edited through Grid2 and applied to Grid1
    ''' by Makevisible; it must be filled before Reload calls Makevisible.
    ''' </summary>
    Dim DSfields As DataSet
    ''' <summary>
    ''' JobTemplates rows mapping a job type's HeaderID to its InfoHeader label; ShowJobInfo narrows
    ''' DVtemplate with RowFilter and leaves that filter set afterwards.
    ''' </summary>
    Dim DSTemplate As DataSet
    Dim DVtemplate As DataView
    Dim DVpersons As DataView
    ''' <summary>
    ''' Sorted view bound to TypeList, whose column 0 is JobTypeID and column 1 JobType; ReFilter
    ''' reads column 0 and CmdPrintList column 1.
    ''' </summary>
    Dim DVJtypes As DataView
    ''' <summary>
    ''' Single Header/InfoVal table bound to Grid3; ShowJobInfo clears and refills it, so it
    ''' reflects the last job decoded, including jobs decoded while building the printed list.
    ''' </summary>
    Dim DSInfo As DataSet
    ''' <summary>
    ''' MustExit is raised when the form is disposed and polled inside cmdPrint's wait loops, so
    ''' printing stops instead of spinning on a closed form.
    ''' </summary>
    Dim MustExit, GoOn As Boolean

    ''' <summary>
    ''' Clears the shared NewJobsOpen flag that Load sets, and raises MustExit so a print run still
    ''' waiting in cmdPrint_Click leaves its loops.
    ''' </summary>
    Private Sub frmNewJobs_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        NewJobsOpen = False
        MustExit = True
        GoOn = False
    End Sub

    ''' <summary>
    ''' The order matters: LoadColNames must fill DSfields before Reload calls Makevisible, and
    ''' LoadInfoTable must create DSInfo before a grid cell is entered. Reload's ReFilter runs
    ''' before the lists are bound; its error is swallowed and no filter is set until a list or the
    ''' checkbox changes.
    ''' </summary>
    Private Sub frmNewJobs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadInfoTable()
        LoadColNames()
        Reload()
        LoadPersons()
        LoadJobTypes()
        NewJobsOpen = True
        MustExit = False

    End Sub


    ''' <summary>
    ''' Builds DV.RowFilter as an AND of up to three conditions from TypeList, PersonsList and
    ''' CheckReqDate, then refreshes the row and selection counts. With type 3 and person A'B chosen
    ''' and future jobs hidden it reads (JobTypeID = 3) AND (AssignedTo = 'A''B') AND (ReqDate &lt;
    ''' #MM/dd/yyyy#). Any error, such as a list with no SelectedItem yet, is swallowed and leaves
    ''' DV.RowFilter as it was.
    ''' </summary>
    Private Sub ReFilter()
        Dim FilterFld As String = ""
        Dim FilterDate As Date
        Try
            ' SelectedItem is a DataRowView, so (0) is its JobTypeID; the " All Job Types" row
            ' carries 0 and adds no condition.
            If TypeList.SelectedItem(0) > 0 Then
                FilterFld = "(JobTypeID = " & TypeList.SelectedItem(0).ToString & ")"
            End If
            ' Compared by text, so the " All Persons" row must keep exactly this spelling and
            ' leading space here and in LoadPersons.
            If PersonsList.SelectedItem(0) <> " All Persons" Then
                If FilterFld = "" Then
                    ' Single quotes are doubled because the name sits inside a quoted RowFilter
                    ' string literal.
                    FilterFld = "(AssignedTo = '" + Replace(PersonsList.SelectedItem(0), "'", "''") + "')"
                Else
                    FilterFld = FilterFld & " AND (AssignedTo = '" + Replace(PersonsList.SelectedItem(0), "'", "''") + "')"
                End If
            End If
            ' With "Show future jobs" unchecked, only jobs due up to the end of today are kept. On
            ' the 10th the filter is ReqDate < the 11th, which includes any time on the 10th. The
            ' filter reads a #date# as month/day/year, whatever the machine's date format.
            If CheckReqDate.Checked = False Then
                FilterDate = DateAdd(DateInterval.Day, 1, Today)
                If FilterFld = "" Then
                    FilterFld = "(ReqDate < #" & FilterDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#)"
                Else
                    FilterFld = FilterFld & " AND (ReqDate < #" & FilterDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#)"
                End If
            End If
            ' RowsBox shows the rows left in the view; SelectedBox is refreshed too, because a new
            ' filter can drop selected rows.
            DV.RowFilter = FilterFld
            RowsBox.Text = DV.Count.ToString
            SelectedBox.Text = Grid1.SelectedRows.Count
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fetches every job with no CompleteDate, adding its JobType name and a ZoneID column of 0
    ''' that cmdCalcZones fills locally, and rebinds Grid1 to a fresh view. Because DS and DV are
    ''' new, column visibility and the current filter are reapplied afterwards. It does not refresh
    ''' the person or type lists.
    ''' </summary>
    Public Sub Reload()
        Try
            Dim SQL As String


            'create the new empty dataset
            DS = New DataSet

            ' Column order here (JobType, the Jobs columns, ZoneID) matches the order LoadColNames
            ' lists in DSfields.
            SQL = "SELECT JobTypes.JobType, Jobs.*, 0 as ZoneID"
            SQL = SQL & " FROM Jobs INNER JOIN JobTypes ON Jobs.JobTypeID = JobTypes.JobTypeID"
            SQL = SQL & " WHERE (Jobs.CompleteDate is Null)"

            DS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)
            'create a data view
            DV = New DataView(DS.Tables(0), "", "", DataViewRowState.CurrentRows)
            Grid1.DataSource = DV
            ' Index 1 is the first Jobs column, since JobType comes first in the select.
            Grid1.Columns(1).Width = 60
            Makevisible()
            ReFilter()
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets each Grid1 column's Visible from the matching DSfields row, looking the column up by
    ''' name. A DSfields name with no Grid1 column raises, which shows a message and leaves the
    ''' remaining rows unapplied.
    ''' </summary>
    Private Sub Makevisible()
        Dim a As Integer
        Try
            For a = 0 To DSfields.Tables(0).Rows.Count - 1
                Grid1.Columns.Item(DSfields.Tables(0).Rows(a).Item("FieldName")).Visible = DSfields.Tables(0).Rows(a).Item("IsVisible")
            Next
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Fills PersonsList with each distinct AssignedTo of open jobs, plus a " All Persons" row
    ''' added to the table after the query. The leading space sorts that row ahead of the names, so
    ''' index 0 means no person filter in cmdAssign and CmdPrintList.
    ''' </summary>
    Private Sub LoadPersons()
        Dim SQL As String
        Dim DRx As DataRow
        Try
            SQL = "Select Distinct AssignedTo From Jobs Where (AssignedTo is not Null) AND (CompleteDate is Null);"
            DSpersons = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)
            'Create dataview
            DVpersons = New DataView(DSpersons.Tables(0), "", "", DataViewRowState.CurrentRows)
            DRx = DSpersons.Tables(0).NewRow
            DRx("AssignedTo") = " All Persons"
            DSpersons.Tables(0).Rows.Add(DRx)
            DVpersons.Sort = "AssignedTo"
            PersonsList.DataSource = DVpersons
            PersonsList.DisplayMember = "AssignedTo"
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lists only job types that have open jobs. The added row with JobTypeID 0 and a leading-space
    ''' name sorts first, so index 0 means no type filter.
    ''' </summary>
    Private Sub LoadJobTypes()
        Dim SQL As String
        Dim DSx As DataSet
        Dim DRx As DataRow
        Try
            SQL = "SELECT DISTINCT Jobs.JobTypeID, JobTypes.JobType"
            SQL = SQL & " FROM Jobs INNER JOIN JobTypes ON Jobs.JobTypeID = JobTypes.JobTypeID"
            SQL = SQL & " WHERE (Jobs.CompleteDate is Null)"
            DSx = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)
            'Create dataview
            DVJtypes = New DataView(DSx.Tables(0), "", "", DataViewRowState.CurrentRows)
            DRx = DSx.Tables(0).NewRow
            DRx("JobTypeID") = 0
            DRx("JobType") = " All Job Types"
            DSx.Tables(0).Rows.Add(DRx)
            DVJtypes.Sort = "JobType"
            TypeList.DataSource = DVJtypes
            TypeList.DisplayMember = "JobType"

            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Refreshes the jobs and both lists, since assigning, completing or deleting can add or remove
    ''' names and types.
    ''' </summary>
    Private Sub cmdReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReload.Click
        Reload()
        LoadPersons()
        LoadJobTypes()
    End Sub
    ''' <summary>
    ''' Loads all JobTemplates once for ShowJobInfo's lookups and creates the empty Header/InfoVal
    ''' table shown in Grid3. Grid3 must already hold two columns, which are mapped by
    ''' DataPropertyName with auto-generation off.
    ''' </summary>
    Private Sub LoadInfoTable()
        Dim SQL As String
        Dim DT As DataTable
        Try
            SQL = "SELECT JobTypeID, HeaderID, InfoHeader FROM JobTemplates;"
            DSTemplate = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)
            'Create dataview
            DVtemplate = New DataView(DSTemplate.Tables(0), "", "", DataViewRowState.CurrentRows)

            DSInfo = New DataSet("InfoSet")
            DT = New DataTable("InfoTable")
            DT.Columns.Add("Header", Type.GetType("System.String"))
            DT.Columns.Add("InfoVal", Type.GetType("System.String"))

            DSInfo.Tables.Add(DT)
            Grid3.AutoGenerateColumns = False
            Grid3.Columns(0).DataPropertyName = "Header"
            Grid3.Columns(1).DataPropertyName = "InfoVal"
            Grid3.DataSource = DSInfo.Tables(0)
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds DSfields in the column order Reload's query produces: JobType first, then every Jobs
    ''' column, then ZoneID. Initial visibility comes from SetStartVisible, with JobType shown and
    ''' ZoneID hidden; Grid2 shows the table so the user can change it.
    ''' </summary>
    Private Sub LoadColNames()
        Dim SQL As String
        Dim DSx As DataSet
        Dim DT As DataTable
        Dim DRx As DataRow
        Dim I As Integer
        Try
            DSfields = New DataSet("FieldsSet")
            DT = New DataTable("FieldNames")
            DT.Columns.Add("FieldName", Type.GetType("System.String"))
            DT.Columns.Add("IsVisible", Type.GetType("System.Boolean"))
            DSfields.Tables.Add(DT)
            ' add jobtype
            DRx = DSfields.Tables(0).NewRow
            DRx("FieldName") = "JobType"
            DRx("IsVisible") = True
            DSfields.Tables(0).Rows.Add(DRx)
            ' Add table filds 
            SQL = "Select * from Jobs Where (JobNo = 0);"
            ' Only the returned column names are read, never any rows, so the JobNo = 0 condition
            ' just limits the result.
            DSx = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)
            For I = 0 To DSx.Tables(0).Columns.Count - 1
                DRx = DSfields.Tables(0).NewRow
                DRx("FieldName") = DSx.Tables(0).Columns(I).ColumnName
                DRx("IsVisible") = SetStartVisible(DSx.Tables(0).Columns(I).ColumnName)
                DSfields.Tables(0).Rows.Add(DRx)
            Next
            ' ADD ZoneID
            DRx = DSfields.Tables(0).NewRow
            DRx("FieldName") = "ZoneID"
            ' 0 is stored as False in the Boolean column.
            DRx("IsVisible") = 0
            DSfields.Tables(0).Rows.Add(DRx)
            Grid2.AutoGenerateColumns = False
            Grid2.Columns(0).DataPropertyName = "FieldName"
            Grid2.Columns(1).DataPropertyName = "IsVisible"
            Grid2.DataSource = DSfields.Tables(0)

            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' UCase makes the match case-insensitive, so "jobno" and "JobNo" both count. Five columns
    ''' start visible; every other Jobs column starts hidden.
    ''' </summary>
    Private Function SetStartVisible(ByVal FieldName As String) As Boolean
        Select Case UCase(FieldName)
            Case "JOBNO"
                Return True
            Case "SUBURB"
                Return True
            Case "BUILDING"
                Return True
            Case "UNITNO"
                Return True
            Case "ASSIGNEDTO"
                Return True
            Case Else
                Return False
        End Select
    End Function


    ''' <summary>
    ''' Reapplies visibility from DSfields after a cell in Grid2 is edited.
    ''' </summary>
    Private Sub Grid2_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid2.CellEndEdit
        Makevisible()
    End Sub

    ''' <summary>
    ''' Shows the decoded JobInfo of the row just entered in Grid3. Errors, such as a JobTypeID or
    ''' JobInfo that cannot convert, are swallowed, so moving through the grid never shows a
    ''' message.
    ''' </summary>
    Private Sub Grid1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid1.CellEnter
        Dim iID As Integer
        Dim sInfo As String
        Try
            If Grid1.CurrentRow Is Nothing Then
                Exit Sub
            Else
                iID = Grid1.CurrentRow.Cells("JobTypeID").Value
                sInfo = Grid1.CurrentRow.Cells("JobInfo").Value
                ShowJobInfo(iID, sInfo)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Decodes JobInfo, a "|"-separated list of HeaderID=value pairs, into Header/InfoVal rows of
    ''' DSInfo, using DVtemplate to turn each HeaderID into its label for this job type. Pairs with
    ''' no matching template are dropped. For JobTypeID 4 and "2=Yes|7=3|", the filter (JobTypeID =
    ''' 4) AND (HeaderID = 2) gives the label for "Yes", then HeaderID 7 the one for "3".
    ''' </summary>
    Private Sub ShowJobInfo(ByVal JobTypeID As Integer, ByVal JobInfo As String)
        DSInfo.Tables(0).Clear()
        Dim DR As DataRow
        Dim sFilter As String
        Dim HeaderVal, InfoVal As String
        Dim InfoArray As String()
        Dim EQpos As Integer
        Dim I As Integer

        InfoArray = Split(JobInfo, "|")
        ' UBound - 1 reads only segments followed by a "|": "2=Yes|7=3" yields just the first
        ' pair, so the last pair needs a trailing "|".
        For I = 0 To UBound(InfoArray) - 1
            ' EQpos > 1 requires a HeaderID before the "=": "=5" gives 1 and no "=" gives 0, and
            ' both are skipped.
            EQpos = InStr(1, InfoArray(I), "=", CompareMethod.Text)
            If EQpos > 1 Then
                ' Only the first "=" splits, so a value may itself contain "=".
                HeaderVal = Mid(InfoArray(I), 1, EQpos - 1)
                InfoVal = Mid(InfoArray(I), EQpos + 1)
                ' HeaderVal goes into the expression unquoted, as a numeric literal compared with
                ' HeaderID.
                sFilter = "(JobTypeID = " & JobTypeID.ToString & ") AND (HeaderID = " & HeaderVal & ")"
                DVtemplate.RowFilter = sFilter
                ' When several templates match, only the first is used.
                If DVtemplate.Count > 0 Then
                    DR = DSInfo.Tables(0).NewRow
                    DR("Header") = DVtemplate.Item(0).Item("InfoHeader")
                    DR("InfoVal") = InfoVal
                    DSInfo.Tables(0).Rows.Add(DR)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Any change of job type rebuilds the whole filter, not just the type part.
    ''' </summary>
    Private Sub TypeList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TypeList.SelectedIndexChanged
        ReFilter()
    End Sub

    Private Sub PersonsList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PersonsList.SelectedIndexChanged
        ReFilter()
    End Sub

    ''' <summary>
    ''' Toggling future jobs rebuilds the filter; checked drops the ReqDate condition.
    ''' </summary>
    Private Sub CheckReqDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckReqDate.CheckedChanged
        ReFilter()
    End Sub

    ''' <summary>
    ''' Keeps the selected count current between filter changes.
    ''' </summary>
    Private Sub Grid1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid1.SelectionChanged
        SelectedBox.Text = Grid1.SelectedRows.Count
    End Sub

    ''' <summary>
    ''' Assigns every selected job to the person in the current row, column 0, of the workforce
    ''' window's grid. Each job's row is re-read from the server, stamped with IssuedBy,
    ''' AssignedDate and AssignedTo, and written back with UpdateData; Grid1 is then updated locally
    ''' instead of reloaded.
    ''' </summary>
    Private Sub cmdAssign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAssign.Click
        Dim JobNo As Integer
        Dim SQL, Msg, PersonName As String
        Dim DSx As DataSet
        Dim I, iRet, ToRows As Integer
        Dim ReQdate As Date
        Dim PersonFound As Boolean
        Dim FromRows As Integer
        If Grid1.SelectedRows.Count < 1 Then
            MsgBox("Nothing selected.")
            Exit Sub
        End If
        ' PersonsOpen must be set, as the name is read from frmPersons.Grid1.
        If PersonsOpen = False Then
            MsgBox("Please open the workfoce window and select a person.")
            Exit Sub
        End If
        PersonName = frmPersons.Grid1.CurrentRow.Cells(0).Value
        Msg = "Are you sure you want to allocate the selected jobs to " & PersonName & "?"
        If MsgBox(Msg, MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        PersonFound = False
        Try

            For I = 1 To DSpersons.Tables(0).Rows.Count - 1
                Msg = DSpersons.Tables(0).Rows(I).Item(0)
                If Msg = PersonName Then
                    PersonFound = True
                    Exit For
                End If
            Next
            If PersonFound = False Then
                Dim DNew As DataRow
                DNew = DSpersons.Tables(0).NewRow
                DNew.Item("AssignedTo") = PersonName
            End If
            For I = 0 To Grid1.SelectedRows.Count - 1
                JobNo = Grid1.SelectedRows(I).Cells("JobNo").Value
                SQL = "SELECT JobNo, IssuedBy, AssignedTo, AssignedDate, ReqDate, SyncFlag"
                SQL = SQL & " FROM Jobs WHERE (JobNo = " & JobNo.ToString & ");"
                DSx = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)
                If DSx.Tables(0).Rows.Count > 0 Then
                    DSx.Tables(0).Rows(0).Item("IssuedBy") = gUserName
                    DSx.Tables(0).Rows(0).Item("AssignedDate") = Now
                    DSx.Tables(0).Rows(0).Item("AssignedTo") = PersonName
                    ReQdate = DSx.Tables(0).Rows(0).Item("ReqDate")
                    ' DateDiff counts days from ReqDate to today, so it is 0 or more when the job
                    ' is due today or overdue: a ReqDate of yesterday gives 1 and sets SyncFlag 2,
                    ' tomorrow gives -1 and leaves it.
                    If DateDiff(DateInterval.Day, ReQdate, Today) >= 0 Then DSx.Tables(0).Rows(0).Item("SyncFlag") = 2
                    iRet = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, SQL, DSx)
                End If
                ' With no person filter (index 0, or -1 when nothing is chosen) the new name
                ' cannot push a row out of view, so each selected row is updated by index.
                If PersonsList.SelectedIndex < 1 Then
                    Grid1.SelectedRows(I).Cells("AssignedTo").Value = PersonName
                End If
            Next
            ' With a person filter the new name can take a row out of DV, which shrinks
            ' SelectedRows while this runs. So the loop always edits the first selected row; if
            ' after DoEvents the count did not drop (the row stayed, as when the chosen person is
            ' the filtered one), that row is deselected to move on. The loop ends when no row is
            ' selected.
            If PersonsList.SelectedIndex > 0 Then
                FromRows = Grid1.SelectedRows.Count
                While (Grid1.SelectedRows.Count > 0)
                    Grid1.SelectedRows(0).Cells("AssignedTo").Value = PersonName
                    Application.DoEvents()
                    ToRows = Grid1.SelectedRows.Count
                    If ToRows >= FromRows Then
                        Grid1.SelectedRows(0).Selected = False
                    End If
                    FromRows = Grid1.SelectedRows.Count
                End While
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets ReqDate of every selected job to the date chosen in DialogDatePicker, read from
    ''' gSelectedDate, one job at a time through SelectQuery and UpdateData. Reload follows so the
    ''' due-date filter applies to the new dates.
    ''' </summary>
    Private Sub cmdReSchedule_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReSchedule.Click
        Dim iRet As DialogResult
        Dim I, JobNo, rowsAffected As Integer
        Dim SQL As String
        Dim DSx As DataSet
        If Grid1.SelectedRows.Count < 1 Then
            MsgBox("Nothing selected.")
            Exit Sub
        End If

        iRet = DialogDatePicker.ShowDialog
        If iRet = DialogResult.Cancel Then Exit Sub

        Try
            For I = 0 To Grid1.SelectedRows.Count - 1
                JobNo = Grid1.SelectedRows(I).Cells("JobNo").Value
                SQL = "Select JobNo, ReqDate from Jobs WHERE (JobNo = " & JobNo.ToString & ");"
                DSx = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)
                ' Rows(0) assumes the job still exists; if not, the error ends the loop with
                ' earlier jobs already changed and no Reload.
                DSx.Tables(0).Rows(0).Item("ReqDate") = gSelectedDate
                rowsAffected = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, SQL, DSx)


            Next
            Reload()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes each selected job on the server with ExecuteXML, then from the grid and DS with
    ''' DeleteRow.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim SQL, Msg As String
        Dim JobNo As Integer
        If Grid1.SelectedRows.Count < 1 Then
            MsgBox("Nothing selected.")
            Exit Sub
        End If

        Msg = "Are you sure you want to permanently delete the selected job(s)?"

        If MsgBox(Msg, MsgBoxStyle.YesNo) = vbNo Then Exit Sub

        Try
            ' Always works on SelectedRows(0): DeleteRow removes that row and reselects the rest,
            ' so the count drops by one per pass until zero. A failure stops the loop with the
            ' remaining rows still selected.
            While (Grid1.SelectedRows.Count > 0)
                JobNo = Grid1.SelectedRows(0).Cells("JobNo").Value
                SQL = "Delete * From Jobs Where (JobNo = " & JobNo.ToString & ");"
                ExecuteXML(SQL)
                DeleteRow(Grid1.SelectedRows(0))
            End While

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Takes a job's row out of the grid through its DataRowView (Mono's Rows.Remove on a bound grid
    ''' drops another row), which also deletes it from DS, so it stays gone until Reload. Mono's grid
    ''' then selects only its new current row, so the other selected rows are selected again.
    ''' </summary>
    Friend Sub DeleteRow(ByVal Row As DataGridViewRow)
        ' The other selected rows are kept as DataRows, which are the same objects after the
        ' delete, while grid row indexes shift.
        Dim Others As List(Of DataRow) = Grid1.SelectedRows.Cast(Of DataGridViewRow).Where(Function(r) r IsNot Row).Select(Function(r) CType(r.DataBoundItem, DataRowView).Row).ToList()
        CType(Row.DataBoundItem, DataRowView).Delete()
        ' A row ends up selected only if its DataRow is in Others; all others, the new current row
        ' included, are cleared.
        For Each r As DataGridViewRow In Grid1.Rows
            r.Selected = Others.Contains(CType(r.DataBoundItem, DataRowView).Row)
        Next
    End Sub

    ''' <summary>
    ''' Prints a job card for each selected row through frmHTMLview, pumping events while waiting
    ''' for each page load (DocDone) and for the status label to read "Done". The first selected job
    ''' is loaded once beforehand; if the browser ends on a URL containing "Login", the user is
    ''' asked to log in and nothing prints.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim I, JobNo, ReportsPrinted As Integer
        Dim Msg As String

        ReportsPrinted = 0

        Try
            frmHTMLview.MdiParent = frmMDI
            frmHTMLview.Show()
            frmHTMLview.WindowState = FormWindowState.Normal
            frmHTMLview.BringToFront()
            ' With no selection this raises, and the catch leads on to the "0 Job cards printed"
            ' message.
            JobNo = Grid1.SelectedRows(0).Cells("JobNo").Value
            frmHTMLview.LoadJobCard(JobNo, False)
            While (frmHTMLview.DocDone = False)
                Application.DoEvents()
            End While
            If frmHTMLview.WebBrowser1.Url.ToString.Contains("Login") Then
                MsgBox("Please complete the login, and try again")
                Exit Sub
            End If


            For I = 0 To Grid1.SelectedRows.Count - 1
                JobNo = Grid1.SelectedRows(I).Cells("JobNo").Value
                frmHTMLview.LoadJobCard(JobNo, False)
                While (frmHTMLview.DocDone = False)
                    Application.DoEvents()
                    ' MustExit becomes True when this form is disposed; the GoTo leaves the loop
                    ' and the Try so the count so far is still reported.
                    If MustExit = True Then GoTo ExitRoutine
                End While
                ' Cleared before printing, so the wait below ends only when the label is set to
                ' "Done" again.
                frmHTMLview.ToolStripStatusLabel1.Text = ""
                frmHTMLview.WebBrowser1.Print()
                While (frmHTMLview.ToolStripStatusLabel1.Text <> "Done")
                    Application.DoEvents()
                    If MustExit = True Then GoTo ExitRoutine
                End While
                ReportsPrinted = ReportsPrinted + 1
            Next
ExitRoutine:
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Singular only for exactly one; 0 uses the plural.
        If ReportsPrinted = 1 Then
            Msg = ReportsPrinted.ToString & " Job card printed."
        Else
            Msg = ReportsPrinted.ToString & " Job cards printed."
        End If
        MsgBox(Msg)
    End Sub

    ''' <summary>
    ''' For each selected job whose type has an SMS or email template, fills the template from the
    ''' job's row and either writes an SMS record to a text file or sends an email through Outlook.
    ''' All SMS records go into one file, which at the end is mailed as an attachment when gEmailOK
    ''' is set. The totals shown are records written and emails sent.
    ''' </summary>
    Private Sub cmdEmailSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEmailSMS.Click
        Dim I, JobNo, EmailM, smsM As Integer
        Dim CellNo, EmailAdd, ClientName, JobType As String
        Dim msgbody, msgSubj, smsbody, Msg As String
        Dim PrevJobtype As String = ""
        Dim vPos As Integer
        Dim SMStemplate As String = ""
        Dim EmailTemplate As String = ""
        ' This local DV hides the form's DV field within this method; it holds one job's row from
        ' OpenRSreadOnly.
        Dim DV As New DataView
        Dim sw1 As System.IO.StreamWriter
        Dim MsgFile, SMSfilePath As String
        Dim OMsg As Outlook.MailItem

        If Grid1.SelectedRows.Count < 1 Then
            MsgBox("Nothing Selected")
            Exit Sub
        End If

        Try
            SMSfilePath = "c:\Temp"

            'Does path exist?
            If System.IO.Directory.Exists(SMSfilePath) = False Then
                Msg = "Cannot continue. Make sure your computer has a folder called 'c:\Temp'"
                MsgBox(Msg)
                Exit Sub
            End If

            ' Named from the first selected JobNo and the selection count: job 1520 with 3 rows
            ' selected gives c:\Temp\SMS1520_3.txt, replacing any file of that name.
            SMSfilePath = "c:\Temp\SMS" & Grid1.SelectedRows(0).Cells("JobNo").Value.ToString & "_" & Grid1.SelectedRows.Count.ToString & ".txt"

            'opens the file for writing
            Try
                sw1 = New System.IO.StreamWriter(SMSfilePath)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            For I = 0 To Grid1.SelectedRows.Count - 1
                JobNo = Grid1.SelectedRows(I).Cells("JobNo").Value        'Read job number from grid
                JobType = Grid1.SelectedRows(I).Cells("JobType").Value  'Read job type from grid
                'Read template again if Jobtype is different to ensure the request is only made once
                If JobType <> PrevJobtype Then
                    SMStemplate = GetSMStemplate(JobType)    'Get sms template
                    EmailTemplate = GetEmailtemplate(JobType)    'Get email template
                End If
                ' A job is skipped only when both templates are empty; otherwise its row is read
                ' and each channel is checked on its own.
                If SMStemplate <> "" Or EmailTemplate <> "" Then
                    'there is a template for the Jobtype
                    Msg = "Select * From Jobs Where (JobNo = " & JobNo.ToString & ");"
                    If OpenRSreadOnly(DV, Msg) = True Then
                        If IsDBNull(DV(0).Item("CellNo")) Then
                            CellNo = ""
                        Else
                            CellNo = DV(0).Item("CellNo")
                            ' A string comparison, not a number test: "0821234567" passes because
                            ' "8" follows "1", while "0012" or an empty value fails and is
                            ' cleared.
                            If CellNo > "01" Then
                                ' test if cell no is valid
                            Else
                                CellNo = ""
                            End If
                        End If
                        If IsDBNull(DV(0).Item("email")) Then
                            EmailAdd = ""
                        Else
                            EmailAdd = DV(0).Item("email")
                            ' Any value holding "@" is accepted as an address.
                            If EmailAdd.Contains("@") Then
                            Else
                                EmailAdd = ""
                            End If
                        End If
                        If IsDBNull(DV(0).Item("ClientName")) Then
                            ClientName = ""
                        Else
                            ClientName = DV(0).Item("ClientName")
                        End If

                        '=============================
                        'Create SMS
                        '=============================
                        If SMStemplate <> "" And CellNo <> "" Then
                            ' Each SMS becomes one five-line record: <START>, <CELLNO> with the
                            ' number, <NAME> with the client, <MSG> with the filled text, <END>.
                            smsbody = ReplaceFields(SMStemplate, DV)
                            Msg = "<START>"
                            sw1.WriteLine(Msg)
                            Msg = "<CELLNO>" & CellNo
                            sw1.WriteLine(Msg)
                            Msg = "<NAME>" & ClientName
                            sw1.WriteLine(Msg)
                            Msg = "<MSG>" & smsbody
                            sw1.WriteLine(Msg)
                            Msg = "<END>"
                            sw1.WriteLine(Msg)

                            smsM = smsM + 1

                        End If
                        '=============================
                        'Create Email
                        '=============================
                        If EmailTemplate <> "" And EmailAdd <> "" And gEmailOK = True Then
                            msgbody = ReplaceFields(EmailTemplate, DV)
                            ' Line ends become CR LF first: a template typed in this program under
                            ' Mono holds LF alone.
                            msgbody = Replace(Replace(msgbody, vbCrLf, vbLf), vbLf, vbCrLf)
                            ' vbNewLine is CR LF, which the normalising above guarantees. A break
                            ' at position 3 or later makes the first line the subject, up to 100
                            ' characters, and the body starts after the two break characters:
                            ' "Visit booked" then CR LF gives vPos 13 and that subject. Otherwise
                            ' the subject is the first 60 characters and the body stays whole.
                            vPos = InStr(1, msgbody, vbNewLine, CompareMethod.Text)
                            If vPos > 2 Then
                                msgSubj = Mid(Mid(msgbody, 1, (vPos - 1)), 1, 100)
                                msgbody = Mid(msgbody, (vPos + 2))
                            Else
                                msgSubj = Mid(msgbody, 1, 60)
                            End If


                            ' OL is frmMDI's Outlook application object; each email is displayed,
                            ' then sent straight away.
                            OMsg = frmMDI.OL.CreateItem(Outlook.OlItemType.olMailItem)

                            OMsg.Subject = msgSubj
                            OMsg.To = EmailAdd
                            OMsg.Body = msgbody
                            OMsg.Importance = Outlook.OlImportance.olImportanceNormal
                            OMsg.Display(False)
                            OMsg.Send()
                            EmailM = EmailM + 1
                        End If
                    End If
                End If
                ' Set for every row, skipped ones included, so the next row compares against this
                ' row's type.
                PrevJobtype = JobType
            Next
            ' Closed before attaching so the file is fully written out.
            sw1.Close()
            If gEmailOK = True Then
                OMsg = frmMDI.OL.CreateItem(Outlook.OlItemType.olMailItem)
                ' Dir returns only the file name, used as the subject.
                MsgFile = Dir(SMSfilePath)

                OMsg.Subject = MsgFile
                OMsg.To = "sms@smsgateway.example"
                OMsg.Body = "See attached file"
                OMsg.Importance = Outlook.OlImportance.olImportanceNormal
                OMsg.Display(False)
                OMsg.Attachments.Add(SMSfilePath)
                OMsg.Send()
            End If
            Msg = smsM.ToString & " SMS messages sent,"
            Msg = Msg & vbNewLine & EmailM.ToString & " email Messages sent."
            MsgBox(Msg)
        Catch ex As Exception
            ' The SMS file is released when a job's lookup or mail fails part way.
            If sw1 IsNot Nothing Then sw1.Close()
            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Splits the selected jobs by their type's LetterTemplate: XML templates, judged by IsXML, are
    ''' queued in frmPrintXML.JobList for a batch run, while other templates are filled with
    ''' ReplaceJobFields and printed at once, each in its own frmHTMLview set to print and close.
    ''' Jobs whose type has no template are skipped. The batch form is opened first and closed again
    ''' if nothing was queued.
    ''' </summary>
    Private Sub cmdPrintLetters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintLetters.Click
        Dim I, JobNo, JobTypeID, prevJobTypeID, AutoPrintCount, XMLlistCount As Integer
        Dim Msg As String
        Dim LetterTemplate As String = ""
        Dim DV As New DataView
        Dim SQL As String
        Dim XMLJobLetter As Boolean
        Dim SingleLetterForm As frmHTMLview
        prevJobTypeID = 0
        Msg = ""
        AutoPrintCount = 0
        Try
            '============================================================
            'First open a form for a multiple letter run with error handling back to this form!
            frmPrintXML.MdiParent = frmMDI
            frmPrintXML.Show()
            ' JobList starts with a placeholder at index 0, so queued jobs fill indexes 1 to
            ' XMLlistCount; ReDim Preserve grows it by one per job.
            frmPrintXML.JobList = New Integer() {0}
            frmPrintXML.MustLoadTemplate = True
            frmPrintXML.Slider.Value = 0
            frmPrintXML.lblCount.Text = "1"
            frmPrintXML.ProgressBar1.Value = 0
            frmPrintXML.WindowState = FormWindowState.Normal
            frmPrintXML.BringToFront()
            '============================================================
            For I = 0 To Grid1.SelectedRows.Count - 1
                JobNo = Grid1.SelectedRows(I).Cells("JobNo").Value        'Read job number from grid
                JobTypeID = Grid1.SelectedRows(I).Cells("JobTypeID").Value  'Read job type from grid
                ' The template is fetched only when the type differs from the previous row's;
                ' prevJobTypeID starts at 0, so a job type ID of 0 never gets one.
                If JobTypeID <> prevJobTypeID Then
                    LetterTemplate = ""
                    SQL = "Select LetterTemplate From JobTypes Where (JobTypeID = " & JobTypeID.ToString & ");"
                    If OpenRSreadOnly(DV, SQL) Then
                        If Not IsDBNull(DV(0).Item(0)) Then
                            LetterTemplate = Trim(DV(0).Item(0))
                        End If
                    End If
                    prevJobTypeID = JobTypeID
                End If
                If LetterTemplate <> "" Then
                    XMLJobLetter = IsXML(LetterTemplate)
                    If XMLJobLetter Then
                        XMLlistCount = XMLlistCount + 1
                        ReDim Preserve frmPrintXML.JobList(XMLlistCount)
                        frmPrintXML.JobList(XMLlistCount) = JobNo
                    Else
                        SingleLetterForm = New frmHTMLview
                        SingleLetterForm.MdiParent = frmMDI
                        SingleLetterForm.Show()
                        SingleLetterForm.MustPrintAndClose = True
                        SingleLetterForm.DocumentLoading = True
                        Msg = ReplaceJobFields(LetterTemplate, JobNo)
                        SingleLetterForm.LoadHTMLbody(Msg, JobNo.ToString)
                        AutoPrintCount = AutoPrintCount + 1

                        Application.DoEvents()
                        SingleLetterForm.Dispose()
                        Application.DoEvents()
                    End If
                End If
            Next
            '=======================================================
            '  Now, the XML letters can be run
            '=======================================================
            If XMLlistCount > 0 Then
                ' The slider runs 0 to XMLlistCount - 1, one position per queued job, and the
                ' first queued job (index 1) is loaded to start the run.
                frmPrintXML.lblTotCount.Text = XMLlistCount.ToString
                frmPrintXML.Slider.Maximum = XMLlistCount - 1
                frmPrintXML.LblJobCardNo.Text = frmPrintXML.JobList(1).ToString
                frmPrintXML.ProgressBar1.Maximum = XMLlistCount
                frmPrintXML.LoadLetter(frmPrintXML.JobList(1), True)
            Else
                frmPrintXML.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
        ' When only XML letters were queued no message appears here, as frmPrintXML carries on
        ' with them; the message counts only letters printed directly.
        If AutoPrintCount = 0 Then
            If XMLlistCount = 0 Then
                MsgBox("0 letters printed")
            End If
        Else
            If AutoPrintCount = 1 Then
                Msg = AutoPrintCount.ToString & " Letter printed."
            Else
                Msg = AutoPrintCount.ToString & " Letters printed."
            End If


            MsgBox(Msg)
        End If
    End Sub

    ''' <summary>
    ''' Opens the current job's page on the configured website in frmHTMLview, passing the workgroup
    ''' and JobNo as query values; does nothing when the grid is empty or has no current row.
    ''' </summary>
    Private Sub cmdShowJob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowJob.Click
        Dim JobNo As Integer
        Dim URLstr As String
        If Grid1.RowCount < 1 Then
            GoTo FinishHere
        End If
        If Grid1.CurrentRow Is Nothing Then
            GoTo FinishHere
        End If
        JobNo = Grid1.CurrentRow.Cells("JobNo").Value
        URLstr = My.Settings.WebSite & "/ViewJob.aspx?workgroup=" & gGroupname & "&JobNo=" & JobNo.ToString
        frmHTMLview.MdiParent = frmMDI
        frmHTMLview.Show()
        frmHTMLview.WindowState = FormWindowState.Normal
        frmHTMLview.BringToFront()
        frmHTMLview.WebBrowser1.Navigate(URLstr)
FinishHere:
    End Sub

    ''' <summary>
    ''' Shows the current row's job in frmActiveJobCard, with the same guards as cmdShowJob.
    ''' </summary>
    Private Sub cmdActiveJobcard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActiveJobcard.Click
        Dim JobNo As Integer
        If Grid1.RowCount < 1 Then
            GoTo FinishHere
        End If
        If Grid1.CurrentRow Is Nothing Then
            GoTo FinishHere
        End If
        JobNo = Grid1.CurrentRow.Cells("JobNo").Value
        frmActiveJobCard.MdiParent = frmMDI
        frmActiveJobCard.Show()
        frmActiveJobCard.WindowState = FormWindowState.Normal
        frmActiveJobCard.BringToFront()
        frmActiveJobCard.LoadJobCard(JobNo)
FinishHere:
    End Sub

    ''' <summary>
    ''' Marks each selected job Completed with CompleteDate now and DoneBy the current user, then
    ''' removes its row from the grid, since the list holds only jobs with no CompleteDate. Like
    ''' cmdDelete it always takes SelectedRows(0) and relies on DeleteRow to reselect the rest; the
    ''' grid row goes even when the job was not found.
    ''' </summary>
    Private Sub cmdComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComplete.Click
        Dim JobNo, rowsAffected As Integer
        Dim SQL, Msg As String
        Dim DSx As DataSet
        If Grid1.SelectedRows.Count < 1 Then
            MsgBox("Nothing selected.")
            Exit Sub
        End If

        Msg = "Are you sure you want to update the the selected job(s) as completed?"

        If MsgBox(Msg, MsgBoxStyle.YesNo) = vbNo Then Exit Sub

        Try
            While (Grid1.SelectedRows.Count > 0)
                JobNo = Grid1.SelectedRows(0).Cells("JobNo").Value
                SQL = "Select JobNo, JobStatus, CompleteDate, DoneBy From Jobs Where (JobNo = " & JobNo.ToString & ");"
                DSx = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)
                If DSx.Tables(0).Rows.Count > 0 Then
                    DSx.Tables(0).Rows(0).Item("JobStatus") = "Completed"
                    DSx.Tables(0).Rows(0).Item("CompleteDate") = Now
                    DSx.Tables(0).Rows(0).Item("DoneBy") = gUserName
                    rowsAffected = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, SQL, DSx)
                End If
                DeleteRow(Grid1.SelectedRows(0))
            End While
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds an HTML page of jobs and shows it in frmHTMLview: a heading table with the chosen job
    ''' type, the chosen person and today's date, then one row per job with the visible Grid1
    ''' columns and a last column of decoded JobInfo. The selected rows are written if there are
    ''' any, otherwise every row now in the grid, that is, those passing the filter.
    ''' </summary>
    Private Sub CmdPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPrintList.Click
        Dim htmlstr As String = ""
        Dim fieldstr As String = ""
        Dim J, K, JobTypeID As Integer
        Dim JobInfoStr, dStr As String
        Try
            fieldstr = "<html><head>"
            htmlstr = htmlstr & fieldstr & vbCrLf
            fieldstr = "<base href=""file://"" /><base target=""_blank"" />"
            htmlstr = htmlstr & fieldstr & vbCrLf
            fieldstr = "</head>"
            htmlstr = htmlstr & fieldstr & vbCrLf
            fieldstr = "<body>"
            htmlstr = htmlstr & fieldstr & vbCrLf
            fieldstr = "<table border=""0"" cellpadding=""4"" cellspacing=""0"" width=""620"">"
            htmlstr = htmlstr & fieldstr & vbCrLf
            fieldstr = "<tr>"
            htmlstr = htmlstr & fieldstr & vbCrLf
            '=============================================
            'Write heading
            If TypeList.SelectedIndex > 0 Then
                ' TypeList's index matches DVJtypes' row order and column 1 is JobType; index 0 is
                ' the "All" row, which gives the generic heading instead.
                fieldstr = "<td align=center><h2>" + DVJtypes.Item(TypeList.SelectedIndex)(1) + "</h2></td>"
                htmlstr = htmlstr & fieldstr & vbCrLf
            Else
                fieldstr = "<td align=center><h2>NEW JOB LIST</h2></td>"
                htmlstr = htmlstr & fieldstr & vbCrLf
            End If
            fieldstr = "</tr>"
            htmlstr = htmlstr & fieldstr & vbCrLf
            If PersonsList.SelectedIndex > 0 Then
                fieldstr = "<tr>"
                htmlstr = htmlstr & fieldstr & vbCrLf
                fieldstr = "<td align=center><h2>" + DVpersons.Item(PersonsList.SelectedIndex)(0) + "</h2></td>"
                htmlstr = htmlstr & fieldstr & vbCrLf
                fieldstr = "</tr>"
                htmlstr = htmlstr & fieldstr & vbCrLf
            End If
            fieldstr = "<tr>"
            htmlstr = htmlstr & fieldstr & vbCrLf
            ' Short date in the machine's culture format.
            dStr = Today.ToShortDateString
            fieldstr = "<td align=right style=""width: 120px""><h3>" & dStr & "</h3></td>"
            htmlstr = htmlstr & fieldstr & vbCrLf
            fieldstr = "</tr></table>" & vbCrLf
            htmlstr = htmlstr & fieldstr & vbCrLf
            '================================================================
            ' WRite main data table
            fieldstr = "<table border=""1"" cellpadding=""0"" cellspacing=""0"" width=""620"">"
            htmlstr = htmlstr & fieldstr & vbCrLf
            'WRITE FIELD HEADERS
            fieldstr = "<tr>"
            htmlstr = htmlstr & fieldstr & vbCrLf
            For K = 0 To Grid1.Columns.Count - 1
                If Grid1.Columns(K).Visible Then
                    fieldstr = "<td><strong>" & Grid1.Columns(K).HeaderText & "</strong></td>"
                    htmlstr = htmlstr & fieldstr & vbCrLf
                End If
            Next
            fieldstr = "<td>.</td>"
            htmlstr = htmlstr & fieldstr & vbCrLf
            fieldstr = "</tr>"
            htmlstr = htmlstr & fieldstr & vbCrLf
            'check if grid was selected. If not write everything in the grid
            If Grid1.SelectedRows.Count > 0 Then
                'write rows
                For J = Grid1.SelectedRows.Count - 1 To 0 Step -1
                    ' Selected rows are walked from the last entry of SelectedRows to the first.
                    fieldstr = "<tr>"
                    htmlstr = htmlstr & fieldstr & vbCrLf
                    'Write fields
                    For K = 0 To Grid1.Columns.Count - 1
                        If Grid1.Columns(K).Visible Then
                            ' Every visible cell gets a mark: "." for no value and "_" for blank
                            ' text.
                            If Grid1.SelectedRows(J).Cells(K).Value Is Nothing Then
                                fieldstr = "<td>.</td>"
                                htmlstr = htmlstr & fieldstr & vbCrLf
                            Else
                                dStr = Grid1.SelectedRows(J).Cells(K).Value.ToString
                                If Trim(dStr) = "" Then
                                    dStr = "_"
                                End If
                                fieldstr = "<td>" & dStr & "</td>"
                                htmlstr = htmlstr & fieldstr & vbCrLf
                            End If
                        End If
                    Next
                    'write the additional info
                    fieldstr = "<td>"
                    JobTypeID = Grid1.SelectedRows(J).Cells("JobTypeID").Value
                    JobInfoStr = Grid1.SelectedRows(J).Cells("JobInfo").Value
                    ' ShowJobInfo refills DSInfo, so Grid3 ends up showing the last job written.
                    ShowJobInfo(JobTypeID, JobInfoStr)
                    For K = 0 To DSInfo.Tables(0).Rows.Count - 1            'run through the Jobinfo fields

                        ' In this branch values that are empty or exactly "0" are left out.
                        If DSInfo.Tables(0).Rows(K).Item("InfoVal") <> "" Then
                            If DSInfo.Tables(0).Rows(K).Item("InfoVal") <> "0" Then
                                fieldstr = fieldstr + DSInfo.Tables(0).Rows(K).Item("Header") + "="
                                fieldstr = fieldstr + DSInfo.Tables(0).Rows(K).Item("InfoVal") + " "
                            End If

                        End If


                    Next
                    fieldstr = fieldstr & "</td>"
                    htmlstr = htmlstr & fieldstr & vbCrLf
                    fieldstr = "</tr>"
                    htmlstr = htmlstr & fieldstr & vbCrLf
                    fieldstr = "</tr>"
                    htmlstr = htmlstr & fieldstr & vbCrLf
                Next
            Else
                For J = 0 To Grid1.Rows.Count - 1
                    fieldstr = "<tr>"
                    htmlstr = htmlstr & fieldstr & vbCrLf
                    'Write fields
                    For K = 0 To Grid1.Columns.Count - 1
                        If Grid1.Columns(K).Visible Then
                            If Grid1.Rows(J).Cells(K).Value Is Nothing Then
                                fieldstr = "<td>.</td>"
                                htmlstr = htmlstr & fieldstr & vbCrLf
                            Else
                                dStr = Grid1.Rows(J).Cells(K).Value.ToString
                                If Trim(dStr) = "" Then
                                    dStr = "_"
                                End If
                                fieldstr = "<td>" & dStr & "</td>"
                                htmlstr = htmlstr & fieldstr & vbCrLf
                            End If
                        End If
                    Next
                    fieldstr = "<td>"
                    JobTypeID = Grid1.Rows(J).Cells("JobTypeID").Value
                    JobInfoStr = Grid1.Rows(J).Cells("JobInfo").Value
                    ShowJobInfo(JobTypeID, JobInfoStr)
                    For K = 0 To DSInfo.Tables(0).Rows.Count - 1            'run through the Jobinfo fields
                        ' This branch keeps only values longer than one character, unlike the
                        ' selected-rows branch: "12" is printed, while "5" or "Y" is dropped.
                        If Len(DSInfo.Tables(0).Rows(K).Item("InfoVal")) > 1 Then
                            fieldstr = fieldstr + DSInfo.Tables(0).Rows(K).Item("Header") + "="
                            fieldstr = fieldstr + DSInfo.Tables(0).Rows(K).Item("InfoVal") + " "
                        End If
                    Next
                    fieldstr = fieldstr & "</td>"
                    htmlstr = htmlstr & fieldstr & vbCrLf
                    fieldstr = "</tr>"
                    htmlstr = htmlstr & fieldstr & vbCrLf
                Next
            End If
            '=============================================
            ' Finish the HTML formatting
            fieldstr = "</table>"
            htmlstr = htmlstr & fieldstr & vbCrLf
            fieldstr = "</body></html>"
            htmlstr = htmlstr & fieldstr & vbCrLf
            frmHTMLview.MdiParent = frmMDI
            frmHTMLview.Show()
            frmHTMLview.WindowState = FormWindowState.Normal
            frmHTMLview.BringToFront()
            ' DocumentText loads the page straight from the string.
            frmHTMLview.WebBrowser1.DocumentText = htmlstr
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Grid1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid1.CellContentClick

    End Sub

    ''' <summary>
    ''' Fills ZoneID from GetZoneNo for each row in the current view with non-zero latitude and
    ''' longitude; rows hidden by the filter and rows with null or 0 coordinates keep their value.
    ''' The numbers live only in DS and are lost on the next Reload.
    ''' </summary>
    Private Sub cmdCalcZones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcZones.Click
        Dim I, ZoneNo As Integer
        Dim Lat, Lon As Double
        Try
            ' DV.Count is the filtered count, so only visible jobs are zoned.
            For I = 0 To DV.Count - 1
                Lat = 0.0
                Lon = 0.0
                If Not IsDBNull(DV(I)("Latitude")) Then Lat = DV(I)("Latitude")
                If Not IsDBNull(DV(I)("Longitude")) Then Lon = DV(I)("Longitude")
                If Lat <> 0 And Lon <> 0 Then
                    ZoneNo = GetZoneNo(Lat, Lon)
                    DV(I)("ZoneID") = ZoneNo
                    ' Events are pumped after each lookup so the window keeps repainting during a
                    ' long run.
                    Application.DoEvents()
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
