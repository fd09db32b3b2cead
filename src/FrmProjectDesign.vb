Public Class FrmProjectDesign
    Dim DSProjects As DataSet
    Dim DVProjects As DataView
    Dim DSActivities As DataSet
    Dim DVActivities As DataView
    Dim DSPrereqs As DataSet
    Dim DVPrereqs As DataView

    Private Sub FrmProjectDesign_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim SQL As String

        Try
            SQL = "Select * From Projects;"
            DSProjects = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)

            ' Sorting on ProjectNumber is required because DVProjects.Find searches the sort key.
            DVProjects = New DataView(DSProjects.Tables(0), "", "ProjectNumber", DataViewRowState.CurrentRows)

            GridProjects.AutoGenerateColumns = False

            GridProjects.Columns(0).DataPropertyName = "ProjectNumber"
            GridProjects.Columns(1).DataPropertyName = "ProjectName"
            GridProjects.DataSource = DVProjects

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdNewProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewProject.Click
        Dim Question As String
        Dim NewProject As String
        Dim SQL As String

        Try
            Question = "Enter the name of the new project:"
            NewProject = InputBox(Question, "NEW PROJECT")
            ' InputBox returns "" both for Cancel and for an empty entry, and both cases abort.
            If NewProject = "" Then Return

            NewProject = RemoveFunnies(NewProject)

            ' I should check here that name of projects is unique
            ' the little DBserver allows for duplicate names. To avoid confusion I do not..

            SQL = "Insert into Projects (ProjectName, CreatedBy, DateCreated, ProjectDescription, PlannedStartDate, IsComplete)"
            SQL = SQL & " Values ('" & NewProject & "', '" & gUserName.Replace("'", "''") & "', Now(), '.', Now(), 0);"
            NewProject = gXMLdbservice.ExecuteQuery(gGroupname, gUserName, gPassword, SQL)

            SQL = "Select * From Projects;"
            ' Reloading replaces the whole set, so the projects grid is rebuilt in ProjectNumber
            ' order.
            DSProjects = New DataSet       ' gets rid of added row now out of order
            DSProjects = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)

            DVProjects = New DataView(DSProjects.Tables(0), "", "ProjectNumber", DataViewRowState.CurrentRows)

            GridProjects.DataSource = DVProjects
            ' The view is sorted by ProjectNumber, so the last row holds the highest number and is
            ' taken as the new project.
            GridProjects.CurrentCell = GridProjects.Rows(GridProjects.RowCount - 1).Cells(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridProjects_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridProjects.CellEnter
        Dim ProjectNumber As Integer
        Dim DVrow As Integer
        Dim tdate As Date

        Try
            ' Boxes are cleared first so that null fields show blank instead of the previous
            ' project's values.
            ClearBoxes()
            If GridProjects.CurrentRow Is Nothing Then Return

            ProjectNumber = GridProjects.Rows(e.RowIndex).Cells(0).Value
            LoadProject(ProjectNumber)
            ' data grid view is automatically populated with projects from DVprojects (see module)
            '  GridProjects contains only selected data (id 1 and 2)
            ' all other data in DVProjects. The code below pulls the selected data from 
            ' DVprojects into the individual text boxes
            DVrow = DVProjects.Find(ProjectNumber)


            TextBox1.Text = DVProjects(DVrow).Item("ProjectNumber").ToString
            If Not IsDBNull(DVProjects(DVrow).Item("ProjectName")) Then TextBox2.Text = DVProjects(DVrow).Item("ProjectName")
            If Not IsDBNull(DVProjects(DVrow).Item("CreatedBy")) Then TextBox4.Text = DVProjects(DVrow).Item("CreatedBy")
            If Not IsDBNull(DVProjects(DVrow).Item("DateCreated")) Then
                tdate = DVProjects(DVrow).Item("DateCreated")
                TextBox3.Text = tdate.ToShortDateString
            End If
            If Not IsDBNull(DVProjects(DVrow).Item("ProjectDescription")) Then TextBoxDescript.Text = DVProjects(DVrow).Item("ProjectDescription")
            If Not IsDBNull(DVProjects(DVrow).Item("PlannedStartDate")) Then
                tdate = DVProjects(DVrow).Item("PlannedStartDate")
                TextBox5.Text = tdate.ToShortDateString
            End If

            If Not IsDBNull(DVProjects(DVrow).Item("IsComplete")) Then CheckComplete.Checked = DVProjects(DVrow).Item("IsComplete")
            If Not IsDBNull(DVProjects(DVrow).Item("LinkField1")) Then TextBox7.Text = DVProjects(DVrow).Item("LinkField1")
            If Not IsDBNull(DVProjects(DVrow).Item("LinkField2")) Then TextBox8.Text = DVProjects(DVrow).Item("LinkField2")
            If Not IsDBNull(DVProjects(DVrow).Item("LinkField3")) Then TextBox9.Text = DVProjects(DVrow).Item("LinkField3")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub LoadProject(ByVal ProjectNumber As Integer)
        ' shows all activities and prerequisites for this project.
        Dim SQL As String

        Try
            ' first the Activities NOTE which activities are shown in order which is okay initially.
            DSActivities = New DataSet
            ' Every activity starts at ProjectIndex 0, and SetOrder relies on that starting point.
            SQL = "SELECT ProjectActivities.ProjectNumber, ProjectActivities.ActivityCode, ActivityNames.ActivityName, ProjectActivities.Workdays, ProjectActivities.Status, 0 as ProjectIndex"
            SQL = SQL & " FROM ActivityNames INNER JOIN ProjectActivities ON ActivityNames.ActivityCode = ProjectActivities.ActivityCode"
            SQL = SQL & " WHERE (ProjectActivities.ProjectNumber = " & ProjectNumber.ToString & ");"

            DSActivities = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)

            DVActivities = New DataView(DSActivities.Tables(0), "", "ActivityCode", DataViewRowState.CurrentRows)

            GridActivities.AutoGenerateColumns = False

            ' The grid columns are bound by position, so these indexes must follow the column
            ' order in the designer.
            GridActivities.Columns(0).DataPropertyName = "ProjectNumber"
            GridActivities.Columns(1).DataPropertyName = "ActivityCode"
            GridActivities.Columns(2).DataPropertyName = "ActivityName"
            GridActivities.Columns(3).DataPropertyName = "ProjectIndex"
            GridActivities.Columns(4).DataPropertyName = "Workdays"
            GridActivities.DataSource = DVActivities

            ' now the prerequisites with later the first using DVactivities ProjectIndex
            DSPrereqs = New DataSet
            ' Returns one row per prerequisite of each project activity. ActivityCode is the
            ' activity that needs it, MilestoneCode is the prerequisite, and ActivityName is the
            ' prerequisite's name. FromActivity is filled in by MapDeliverables.
            SQL = "SELECT ProjectActivities.ProjectNumber, ProjectActivities.ActivityCode, ActivityPrerequisites.MilestoneCode, ActivityNames.ActivityName, '' as FromActivity"
            SQL = SQL & " FROM ActivityNames INNER JOIN (ProjectActivities INNER JOIN ActivityPrerequisites ON ProjectActivities.ActivityCode = ActivityPrerequisites.ActivityCode) ON ActivityNames.ActivityCode = ActivityPrerequisites.MilestoneCode"
            SQL = SQL & " WHERE (ProjectActivities.ProjectNumber = " & ProjectNumber.ToString & ");"

            DSPrereqs = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)

            DVPrereqs = New DataView(DSPrereqs.Tables(0), "", "MilestoneCode", DataViewRowState.CurrentRows)

            GridPrereqs.AutoGenerateColumns = False

            GridPrereqs.Columns(0).DataPropertyName = "ProjectNumber"
            GridPrereqs.Columns(1).DataPropertyName = "ActivityCode"
            GridPrereqs.Columns(2).DataPropertyName = "MilestoneCode"
            GridPrereqs.Columns(3).DataPropertyName = "ActivityName"
            GridPrereqs.Columns(4).DataPropertyName = "FromActivity"
            GridPrereqs.DataSource = DVPrereqs

            MapDeliverables()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub MapDeliverables()
        ' assumes DSACtivities loaded with activities 
        ' cycle through the activities and match deliverables using the milestonecode from DSPreqs
        ' which uses DVactivities index as order. 
        ' this is the only time the order is set INCREASE INDEXES ABOVE 0

        DVActivities.Sort = "ActivityCode"

        ' sort prereqs on milestonecode
        DVPrereqs.Sort = "MilestoneCode"
        ' Clear the filter so every prerequisite is matched, including ones hidden by the previous
        ' run.
        DVPrereqs.RowFilter = ""

        Dim i As Integer
        Dim ii As Integer
        Dim ActivityCode As String

        For i = 0 To DVActivities.Count - 1
            ActivityCode = DVActivities(i).Item("ActivityCode")
            For ii = 0 To DVPrereqs.Count - 1
                ' A prerequisite whose MilestoneCode is an activity already in this project is
                ' resolved. FromActivity stays '' only for prerequisites that are not in the
                ' project.
                If DVPrereqs(ii).Item("MilestoneCode") = ActivityCode Then
                    DVPrereqs(ii).Item("FromActivity") = DVActivities(i).Item("ActivityCode")
                    SetOrder(DVActivities(i).Item("ActivityCode"), DVPrereqs(ii).Item("ActivityCode"))
                End If
            Next
        Next
        ' Marks the computed ProjectIndex and FromActivity values as unchanged. After this, a user
        ' deletion is the only pending change when DSActivities is sent to UpdateData.
        DSActivities.AcceptChanges()
        DSPrereqs.AcceptChanges()

        ' set sort to projectindex for rest of editing
        DVActivities.Sort = "ProjectIndex"

        ' set preq rowfilter to allow only those prereqs isn't an fromactivity.
        DVPrereqs.RowFilter = "FromActivity = ''"

    End Sub
    ''' <summary>
    ''' Moves ToActivity to one past FromActivity's ProjectIndex and shifts every other activity
    ''' above that index up by one, which keeps the order with ToActivity after its prerequisite.
    ''' For example, with A, B and C all at 0, SetOrder(A, B) puts B at 1 and leaves C at 0;
    ''' SetOrder(B, C) then puts C at 2. A ToActivity already above FromActivity stays where it is.
    ''' </summary>
    Private Sub SetOrder(ByVal FromActivity As String, ByVal ToActivity As String)
        ' called by Map deliverable. NOTE: only set with previous activities. Later is fine as is.
        ' since all activities have been initialised with a projectindex 0, none below will be lowered
        ' search DVActivities for FromActivity
        Dim i As Integer
        Dim FromNumber As Integer
        Dim DRview As DataRowView

        ' If FromActivity is not in the view, FromNumber stays 0 and ToActivity is placed at 1.
        FromNumber = 0
        For i = 0 To DVActivities.Count - 1
            If DVActivities(i).Item("ActivityCode") = FromActivity Then
                FromNumber = DVActivities(i).Item("ProjectIndex")
                Exit For
            End If
        Next

        ' now we have the frombeam we can reorder
        ' lowering ToActivity would put it below a prerequisite set before this one
        For i = 0 To DVActivities.Count - 1
            If DVActivities(i).Item("ActivityCode") = ToActivity AndAlso DVActivities(i).Item("ProjectIndex") > FromNumber Then Exit Sub
        Next

        For i = 0 To DVActivities.Count - 1
            If DVActivities(i).Item("ActivityCode") = ToActivity Then
                DVActivities(i).Item("ProjectIndex") = FromNumber + 1
            ElseIf DVActivities(i).Item("ProjectIndex") > FromNumber Then
                DRview = DVActivities(i)
                DRview.Item("ProjectIndex") = DRview.Item("ProjectIndex") + 1
            End If
        Next

    End Sub
    Private Sub ClearBoxes()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox4.Text = ""
        TextBox3.Text = ""
        TextBoxDescript.Text = ""
        TextBox5.Text = ""
        CheckComplete.Checked = False
        TextBox7.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
    End Sub
    Private Sub cmdSaveProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveProject.Click
        ' saves changes since last load
        Dim ProjectNumber As Integer
        Dim DVrow As Integer
        Dim tdate As Date
        Dim Message As String
        Dim SQL As String
        Dim rows As Integer

        Try
            ' Converting an empty or non-numeric box throws, and the message is shown.
            ProjectNumber = TextBox1.Text
            DVrow = DVProjects.Find(ProjectNumber)

            DVProjects(DVrow).BeginEdit()
            ' ARRGH NOTE IMPORTANT
            ' gridprojects is only a view of DVprojekt. It only has projectnumber and name in it.
            ' check GridProjects.Columns(0).DataPropertyName = "ProjectNumber"
            ' still in the case of changes to name I can check in this way
            ' first the simpler data types and then those that need 'conversion'
            DVProjects(DVrow).Item("ProjectName") = Me.TextBox2.Text
            DVProjects(DVrow).Item("ProjectDescription") = TextBoxDescript.Text

            ' conversion needed startdate
            tdate = CDate(TextBox5.Text)
            DVProjects(DVrow).Item("PlannedStartDate") = tdate

            DVProjects(DVrow).Item("IsComplete") = CheckComplete.Checked
            DVProjects(DVrow).Item("LinkField1") = TextBox7.Text
            DVProjects(DVrow).Item("LinkField2") = TextBox8.Text
            DVProjects(DVrow).Item("LinkField3") = TextBox9.Text

            DVProjects(DVrow).EndEdit()
            SQL = "Select * From Projects;"

            ' The whole DSProjects set is passed, so any pending row change is sent. AcceptChanges
            ' afterwards stops the same changes from being sent again.
            rows = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, SQL, DSProjects)
            DSProjects.AcceptChanges()

            If rows = 1 Then
                Message = "1 row updated"
            Else
                Message = rows.ToString & " rows updated"
            End If
            MsgBox(Message)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBox5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Click
        Dim Dresult As DialogResult = DialogResult

        Try
            ' now open firmDatepicker
            gSelectedDate = CDate(TextBox5.Text)
            Dresult = DialogDatePicker.ShowDialog
            If Dresult = Windows.Forms.DialogResult.OK Then
                ' if returned then ok (by doubleclick or select and ok)
                TextBox5.Text = gSelectedDate.ToShortDateString
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdAddActivity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddActivity.Click
        Dim ActivityCode As String
        Dim Message As String
        Dim ProjectNumber As Integer
        Dim Workdays As String
        Dim SQL As String
        Dim Result As Integer

        Try
            If GridProjects.CurrentRow Is Nothing Then
                MsgBox("No current project")
                Return
            End If
            ProjectNumber = GridProjects.CurrentRow.Cells(0).Value

            ' if no activities then explain and offer activities menu.
            If Not FormIsOpen("frmActivityDef") Then
                frmActivityDef.MdiParent = frmMDI
                frmActivityDef.Show()
                frmActivityDef.BringToFront()
                Message = "Select the activity on the activity definition page, and press this button again."
                MsgBox(Message)
                Return
            End If

            If frmActivityDef.GridActivities.CurrentRow Is Nothing Then
                Message = "Please define activities first."
                MsgBox(Message)
                Return
            End If

            ActivityCode = frmActivityDef.GridActivities.CurrentRow.Cells(0).Value
            Message = "Estimated number of work days to complete '" + frmActivityDef.GridActivities.CurrentRow.Cells(1).Value + "' in this project?"
            Workdays = InputBox(Message, "WORK DAYS", "5")
            If Workdays = "" Then Return
            ' Val reads the leading number and CInt rounds to even. "12abc" gives 12, "abc" gives
            ' 0, "0.4" gives 0 and "2.5" gives 2. Only 1 to 200 is accepted.
            Result = CInt(Val(Workdays))
            If Result < 1 Then
                MsgBox("Invalid number")
                Return
            ElseIf Result > 200 Then
                MsgBox("Invalid number")
                Return
            End If

            ' add activity to project
            SQL = "INSERT INTO ProjectActivities (ProjectNumber, ActivityCode, Status, Workdays)"
            SQL = SQL & " VALUES (" & ProjectNumber.ToString & ", '" & ActivityCode.Replace("'", "''") & "', 0, " & Result.ToString & ");"
            Message = gXMLdbservice.ExecuteQuery(gGroupname, gUserName, gPassword, SQL)
            ' A reply starting with "1" is taken as success, and any other reply is shown to the
            ' user.
            If Message.StartsWith("1") Then
                ' success
            Else
                MsgBox(Message)
            End If

            ' reload project
            LoadProject(ProjectNumber)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub GridActivities_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridActivities.CellEndEdit
        Dim ActivityCode As String
        Dim ProjectNumber As Integer
        Dim Message As String
        Dim SQL As String
        Dim NumberDays As Integer

        Try

            ' The row is identified by the hidden ProjectNumber and ActivityCode columns.
            ProjectNumber = GridActivities.Rows(e.RowIndex).Cells(0).Value
            ActivityCode = GridActivities.Rows(e.RowIndex).Cells(1).Value

            ' only the numberdays can be changed in this table. Check here.
            NumberDays = GridActivities.Rows(e.RowIndex).Cells(4).Value
            SQL = "Update ProjectActivities Set Workdays = " & NumberDays.ToString & " Where (ProjectNumber = " & ProjectNumber.ToString & ")"
            SQL = SQL & " AND (ActivityCode = '" & ActivityCode.Replace("'", "''") & "');"
            Message = gXMLdbservice.ExecuteQuery(gGroupname, gUserName, gPassword, SQL)
            If Message.StartsWith("1") Then
                ' success
            Else
                MsgBox(Message)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridActivities_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridActivities.KeyUp
        ' Mono's grid deletes a row on the Delete key without raising UserDeletedRow.
        If e.KeyCode = Keys.Delete Then GridActivities_UserDeletedRow(sender, Nothing)
    End Sub

    Private Sub GridActivities_UserDeletedRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles GridActivities.UserDeletedRow
        Dim SQL As String
        Dim rows As Integer
        Dim ProjectNumber As Integer

        Try
            ProjectNumber = GridProjects.CurrentRow.Cells(0).Value
            SQL = "Select * From ProjectActivities"
            SQL = SQL & " WHERE (ProjectActivities.ProjectNumber = " & ProjectNumber.ToString & ");"
            ' This sends DSActivities, whose only pending change after MapDeliverables is the
            ' deleted row, through the query for this project's activities.
            rows = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, SQL, DSActivities)
            DSActivities.AcceptChanges()

            ' Reloading recomputes the order and the unresolved prerequisites without the deleted
            ' activity.
            LoadProject(ProjectNumber)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridActivities_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridActivities.CellContentClick

    End Sub

    Private Sub HeaderBox6_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim i As Integer
        Dim filename() As String

        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                filename = e.Data.GetData(DataFormats.FileDrop)
                For i = 0 To filename.Length - 1
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HeaderBox6_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    Private Sub cmdGantt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGantt.Click
        ' show gantt chart for current activity
        If GridActivities.CurrentRow Is Nothing Then Return

        frmGantt.MdiParent = frmMDI
        frmGantt.Show()
        ' Restores the chart window if it was minimised while already open.
        frmGantt.WindowState = FormWindowState.Normal
        frmGantt.BringToFront()
        ' Column 0 of the activities grid is ProjectNumber, so the chart receives the project
        ' number rather than the activity.
        frmGantt.TextBox1.Text = GridActivities.CurrentRow.Cells(0).Value.ToString
        ' Loads the chart for the newly set project, as its Load Project button does.
        frmGantt.cmdLoad.PerformClick()
    End Sub
End Class
