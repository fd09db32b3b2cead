''' <summary>
''' Keeps the activity list in ActivityNames and each activity's prerequisites in
''' ActivityPrerequisites, saving every change to the database as soon as it is made. GridActivities
''' shows every activity sorted by name. Entering a row filters DVSelActivity and DVPreReqs to that
''' activity's code, which fills the detail boxes and GridPreReqs. Pressing a row starts a drag of
''' "Activity|code|name". Dropping it on Header4 or GridPreReqs adds a prerequisite to the activity
''' being shown, and dropping "ImportDef|n" text on TextBox4 or Label5 sets that activity's import
''' definition. DontShowRow and Timer1 keep the activity that was shown before the drag selected
''' while the drag runs.
''' </summary>
Public Class frmActivityDef
    ''' <summary>
    ''' One ActivityNames table underlies both activity views, so an edit made through either view
    ''' changes the same row, and UpdateActivities sends all of them.
    ''' </summary>
    Private DSActivities As DataSet
    ''' <summary>
    ''' Bound to GridActivities and sorted by name at load; SelectActivity re-sorts it by code, so
    ''' after a drag the grid stays in code order.
    ''' </summary>
    Private DVActivities As DataView
    ''' <summary>
    ''' Sorted by code and filtered by ShowActivity to the activity shown; import-definition drops
    ''' write into its first row, and SetMilestoneCol borrows its filter for name lookups.
    ''' </summary>
    Private DVSelActivity As DataView
    ''' <summary>
    ''' The prerequisite pairs, plus a Milestone text column that is filled in here and not stored.
    ''' </summary>
    Private DSPreReqs As DataSet
    ''' <summary>
    ''' Filtered to the shown activity's code, so GridPreReqs and the duplicate checks in the drop
    ''' handlers see only that activity's prerequisites.
    ''' </summary>
    Private DVPreReqs As DataView
    ''' <summary>
    ''' Set while an activity is dragged, so that RowEnter skips ShowActivity and starts Timer1
    ''' instead: the drop goes to the activity shown before the drag, which Timer1 selects again.
    ''' </summary>
    Private DontShowRow As Boolean

    ''' <summary>
    ''' Order matters: import definition 1 is ensured before activities that default to it are
    ''' listed, and activities are read before SetMilestoneCol, which looks their names up.
    ''' </summary>
    Private Sub frmActivityDef_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Header4.Text = "Prerequisites" & vbCrLf & _
            "Drag activities HERE that must be completed" & vbCrLf & _
            "before the start of the selected Activity"
            CheckImportDef1()
            Dim strSQL As String = "SELECT ActivityCode, ActivityName, ImportDefNo FROM ActivityNames;"
            DSActivities = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, strSQL)

            DVActivities = New DataView(DSActivities.Tables(0), "", "ActivityName", DataViewRowState.CurrentRows)
            DVSelActivity = New DataView(DSActivities.Tables(0), "", "ActivityCode", DataViewRowState.CurrentRows)

            GridActivities.AutoGenerateColumns = False
            ' Columns are mapped by position, so the grid's designer columns must be code, name,
            ' import number, in that order.
            GridActivities.Columns(0).DataPropertyName = "ActivityCode"
            GridActivities.Columns(1).DataPropertyName = "ActivityName"
            GridActivities.Columns(2).DataPropertyName = "ImportDefNo"
            GridActivities.DataSource = DVActivities

            ' The empty Milestone column gives each row a text field that SetMilestoneCol and the
            ' drop handlers fill with the prerequisite's name.
            strSQL = "SELECT ActivityCode, MilestoneCode, '' as Milestone FROM ActivityPrerequisites;"
            DSPreReqs = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, strSQL)
            DVPreReqs = New DataView(DSPreReqs.Tables(0), "", "ActivityCode, MilestoneCode", DataViewRowState.CurrentRows)
            ' Runs before the row filter narrows the view, so every prerequisite row gets its
            ' name, not only those of one activity.
            SetMilestoneCol()
            ' No activity has an empty code, so the prerequisite grid starts empty until a row is
            ' entered.
            DVPreReqs.RowFilter = "ActivityCode=''"
            GridPreReqs.AutoGenerateColumns = False
            GridPreReqs.Columns(0).DataPropertyName = "ActivityCode"
            GridPreReqs.Columns(1).DataPropertyName = "MilestoneCode"
            GridPreReqs.Columns(2).DataPropertyName = "Milestone"
            GridPreReqs.DataSource = DVPreReqs

        Catch ex As Exception
            ' Load errors go to the main window's message label, not a message box.
            frmMDI.lblMsg.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Copies each prerequisite's activity name into Milestone by matching MilestoneCode against
    ''' ActivityCode. A code with no match keeps the empty text. DVSelActivity's filter is put back
    ''' afterwards, so it stays on the activity shown.
    ''' </summary>
    Private Sub SetMilestoneCol()
        Dim Filter As String
        Dim MilestoneCode As String
        Dim ShownFilter As String = DVSelActivity.RowFilter
        ' For example, a row with MilestoneCode A10 sets the filter ActivityCode = 'A10'; if an
        ' activity has that code, its name is copied into Milestone.
        For i As Integer = 0 To DVPreReqs.Count - 1
            MilestoneCode = DVPreReqs.Item(i)("MilestoneCode")
            Filter = "ActivityCode = '" & MilestoneCode & "'"
            DVSelActivity.RowFilter = Filter
            If DVSelActivity.Count > 0 Then
                DVPreReqs.Item(i)("Milestone") = DVSelActivity(0)("ActivityName")
            End If

        Next
        DVSelActivity.RowFilter = ShownFilter
    End Sub
    ''' <summary>
    ''' Reads only import definition 1 and, if it is absent, inserts it with fixed defaults through
    ''' the same select. Errors are shown in a box and Load goes on.
    ''' </summary>
    Private Sub CheckImportDef1()
        ' check ImportDefs for 1 - creates jobs in database
        ' must exist because ActivityDefs wants it
        Dim ds As DataSet
        Dim Rows As Integer

        Try
            Dim Strsql As String = "SELECT ImportDefNo, ImportName, DataDestNo, Query, Frequency FROM ImportDefs"
            Strsql &= " WHERE (ImportDefNo = 1);"
            ds = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, Strsql)
            ' An empty result means definition 1 is missing; an existing one is left untouched.
            If ds.Tables(0).Rows.Count = 0 Then
                Dim dr As DataRow
                dr = ds.Tables(0).NewRow
                dr("ImportDefNo") = 1
                dr("ImportName") = "Create DB Jobs"
                dr("DataDestNo") = 1
                dr("Query") = "Select * from MyTable;"
                dr("Frequency") = 0
                ds.Tables(0).Rows.Add(dr)
                Rows = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, Strsql, ds)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets every null ImportDefNo to 1, except on a new row still being typed, then saves all
    ''' pending activity changes. AcceptChanges marks the rows unchanged, so they are not sent again
    ''' on the next save.
    ''' </summary>
    Private Function UpdateActivities() As String
        Dim Rows As Integer
        Dim i As Integer
        Dim Msg As String = ""
        Try
            ' DVActivities lists every current row, so each saved activity gets the default.
            For i = 0 To DVActivities.Count - 1
                If IsDBNull(DVActivities(i)(2)) And Not DVActivities(i).IsNew Then
                    DVActivities(i)(2) = 1
                End If
            Next
            Dim strSQL As String = "SELECT ActivityCode, ActivityName, ImportDefNo FROM ActivityNames;"

            Rows = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, strSQL, DSActivities)
            DSActivities.AcceptChanges()
            ' Every caller in this form discards this message.
            If Rows = 1 Then
                Msg = "1 row updated."
            Else
                Msg = Rows.ToString & " rows updated."
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return Msg
    End Function
    ''' <summary>
    ''' Saves only when both the code cell and the name cell hold values, so a half-filled row waits
    ''' for a later edit. A missing import number defaults to 1, as on a new row.
    ''' </summary>
    Private Sub GridActivities_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridActivities.CellEndEdit
        Try
            If Not IsDBNull(GridActivities.Rows(e.RowIndex).Cells(1).Value) Then
                If Not IsDBNull(GridActivities.Rows(e.RowIndex).Cells(0).Value) Then
                    If IsDBNull(GridActivities.Rows(e.RowIndex).Cells(2).Value) Then
                        GridActivities.Rows(e.RowIndex).Cells(2).Value = 1
                    End If
                    ' The grid's edit reaches the table only when its row is committed.
                    CType(GridActivities.Rows(e.RowIndex).DataBoundItem, DataRowView).EndEdit()
                    UpdateActivities()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A new grid row starts with import definition 1, the same default UpdateActivities gives.
    ''' </summary>
    Private Sub GridActivities_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles GridActivities.UserAddedRow
        e.Row.Cells(2).Value = 1
    End Sub
    Private Sub GridActivities_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridActivities.KeyUp
        ' Mono's grid deletes a row on the Delete key without raising UserDeletedRow.
        If e.KeyCode = Keys.Delete Then UpdateActivities()
    End Sub
    Private Sub GridActivities_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles GridActivities.UserDeletedRow
        ' Mono raises this while the grid is first laid out, before Load has read the activities.
        If DVActivities Is Nothing Then Exit Sub
        UpdateActivities()
    End Sub
    ''' <summary>
    ''' The same code filter selects the details row and the prerequisites. A code with no row
    ''' clears the details, and a null name shows blank.
    ''' </summary>
    Private Sub ShowActivity(ByVal A_Code As String)
        Dim Filter As String

        Try
            ' Shared by the details view and, below, the prerequisites view, so both always show
            ' the same activity.
            Filter = "ActivityCode = '" & A_Code & "'"
            DVSelActivity.RowFilter = Filter
            If DVSelActivity.Count > 0 AndAlso IsDBNull(DVSelActivity.Item(0)(0)) Then Exit Sub
            If DVSelActivity.Count > 0 Then
                TextBox1.Text = DVSelActivity.Item(0)(0)
                TextBox2.Text = DVSelActivity.Item(0)(1).ToString
                ' Setting TextBox4 raises TextChanged, which looks up the import name into
                ' TextBox6.
                TextBox4.Text = DVSelActivity.Item(0)(2)
            Else
                TextBox1.Text = ""
                TextBox2.Text = ""
                TextBox4.Text = ""
            End If

            ' With this filter, GridPreReqs and newly added prerequisite rows belong to the
            ' activity in TextBox1.
            DVPreReqs.RowFilter = Filter
        Catch ex As Exception


        End Try
    End Sub

    Private Sub GridActivities_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridActivities.CellContentClick

    End Sub

    ''' <summary>
    ''' Finds the row under the pointer by adding row heights until they pass the pointer's offset
    ''' below the header. For example, with a 20-pixel header, 22-pixel rows and a press at Y=60,
    ''' the offset is 40; the sum is 22 after row 0 and 44 after row 1, so RowCount is 1. With the
    ''' grid scrolled to first row 5, the row is 6.
    ''' </summary>
    Private Sub GridActivities_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridActivities.MouseDown
        Dim PixelCount As Integer = 0
        Dim RowCount As Integer
        Dim RowSelected As Integer
        Dim DVRow As Integer
        Dim DragInfo As String

        If GridActivities.RowCount < 1 Then Exit Sub
        RowSelected = e.Y - GridActivities.ColumnHeadersHeight
        ' A press on the column header starts no drag.
        If RowSelected < 1 Then Exit Sub
        For RowCount = 0 To GridActivities.Rows.Count - 1
            PixelCount += GridActivities.Rows(RowCount).Height
            If PixelCount > RowSelected Then Exit For
        Next
        DVRow = RowCount + GridActivities.FirstDisplayedScrollingRowIndex
        ' A press below the last row finishes the loop with RowCount equal to Rows.Count, so the
        ' row fails this check and no drag starts; so does the grid's empty new-entry row.
        If DVRow < DVActivities.Count Then
            ' The drop handlers split this on "|", so a name that contains "|" arrives cut short.
            DragInfo = "Activity|" + GridActivities.Rows(DVRow).Cells(0).Value + "|" + GridActivities.Rows(DVRow).Cells(1).Value
            ' The pressed row becomes current after this event, and under Mono the drop may come
            ' later still; a press without a drag shows its row.
            DontShowRow = True
            If Me.GridActivities.DoDragDrop(DragInfo, DragDropEffects.Copy) = DragDropEffects.None Then DontShowRow = False
        End If
    End Sub
    ''' <summary>
    ''' Accepts only "ImportDef|n" text. It puts n in TextBox4, which looks up the name, and in the
    ''' shown activity's ImportDefNo, then saves. A payload without "|" fails on strData(1), and the
    ''' empty Catch ignores the drop.
    ''' </summary>
    Private Sub TextBox4_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox4.DragDrop
        Try
            Dim strData() As String
            strData = Split(e.Data.GetData(DataFormats.Text).ToString, "|")
            If strData(0) = "ImportDef" Then
                TextBox4.Text = strData(1)
                If DVSelActivity.Count > 0 Then
                    ' DVSelActivity is filtered to the shown activity, so row 0 is that activity.
                    DVSelActivity(0)(2) = strData(1)
                    UpdateActivities()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only text starting with "ImportDef" gets Copy. Any other drag keeps effect None, so DragDrop
    ''' is never raised for it.
    ''' </summary>
    Private Sub TextBox4_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox4.DragEnter
        Dim strData As String
        If e.Data.GetDataPresent(DataFormats.Text) Then
            strData = e.Data.GetData(DataFormats.Text).ToString
            If e.Data.GetData(DataFormats.Text).ToString.StartsWith("ImportDef") Then
                e.Effect = DragDropEffects.Copy
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs a query on every text change, including those made by ShowActivity. Val takes the
    ''' leading number: "12abc" gives 12, and "abc" gives 0. An empty box returns before the query,
    ''' so TextBox6 keeps its last text.
    ''' </summary>
    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        If TextBox4.Text = "" Then Exit Sub
        Dim ds As DataSet
        Dim I_Def As Integer = Val(TextBox4.Text)
        Dim STRSQL As String = "SELECT ImportDefNo, ImportName FROM ImportDefs WHERE (ImportDefNo=" + I_Def.ToString + ");"

        ds = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, STRSQL)
        If ds.Tables(0).Rows.Count > 0 Then
            ' Column 1 is ImportName.
            TextBox6.Text = ds.Tables(0).Rows(0)(1)
        Else
            TextBox6.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Same handling as TextBox4_DragDrop, so the label is a second drop area for the import
    ''' definition.
    ''' </summary>
    Private Sub Label5_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Label5.DragDrop
        Try
            Dim strData() As String
            strData = Split(e.Data.GetData(DataFormats.Text).ToString, "|")
            If strData(0) = "ImportDef" Then
                TextBox4.Text = strData(1)
                If DVSelActivity.Count > 0 Then
                    DVSelActivity(0)(2) = strData(1)
                    UpdateActivities()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same acceptance rule as TextBox4_DragEnter.
    ''' </summary>
    Private Sub Label5_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Label5.DragEnter
        Dim strData As String
        If e.Data.GetDataPresent(DataFormats.Text) Then
            strData = e.Data.GetData(DataFormats.Text).ToString
            If e.Data.GetData(DataFormats.Text).ToString.StartsWith("ImportDef") Then
                e.Effect = DragDropEffects.Copy
            End If
        End If

    End Sub

    ''' <summary>
    ''' Records that the activity shown in TextBox1 must wait for the dragged activity, then saves
    ''' at once.
    ''' </summary>
    Private Sub Header4_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Header4.DragDrop
        Try
            Dim strData() As String
            Dim Activity, M_Name As String
            Dim SelectedActivity As String
            Dim DVRow As Integer
            Dim NewRow As DataRow
            Dim DidDropOnAlreadyDefinedRow As Boolean = False

            strData = Split(e.Data.GetData(DataFormats.Text).ToString, "|")
            If strData(0) = "Activity" Then
                Activity = strData(1)
                M_Name = strData(2)
                ' During the drag, DontShowRow keeps the details on the activity shown before it,
                ' so TextBox1 still holds that code.
                SelectedActivity = TextBox1.Text
                ' With no activity shown, the drop is ignored.
                If DVSelActivity.Count > 0 Then
                    For DVRow = 0 To DVPreReqs.Count - 1
                        If DVPreReqs.Item(DVRow)("MilestoneCode") = Activity Then
                            DidDropOnAlreadyDefinedRow = True
                            Exit For
                        End If
                    Next
                    ' an activity can not wait for itself
                    If Not DidDropOnAlreadyDefinedRow And Activity <> SelectedActivity Then
                        NewRow = DSPreReqs.Tables(0).NewRow
                        NewRow("ActivityCode") = SelectedActivity
                        NewRow("MilestoneCode") = Activity
                        ' Filled from the drag text, so the name shows without another
                        ' SetMilestoneCol pass.
                        NewRow("Milestone") = M_Name
                        ' The new row matches DVPreReqs' filter, so it appears in GridPreReqs at
                        ' once.
                        DSPreReqs.Tables(0).Rows.Add(NewRow)
                        SavePreReqs()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Accepts only "Activity" drags, so import-definition text cannot become a prerequisite.
    ''' </summary>
    Private Sub Header4_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Header4.DragEnter
        Dim strData As String
        If e.Data.GetDataPresent(DataFormats.Text) Then
            strData = e.Data.GetData(DataFormats.Text).ToString
            If e.Data.GetData(DataFormats.Text).ToString.StartsWith("Activity") Then
                e.Effect = DragDropEffects.Copy
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows and returns the error text instead of raising it. The select lists only the two stored
    ''' columns, not Milestone.
    ''' </summary>
    Private Function SavePreReqs() As String
        Dim Rows As Integer
        Try
            Dim strSQL As String = "SELECT ActivityCode, MilestoneCode FROM ActivityPrerequisites;"

            ' Sends every pending insert and deletion in DSPreReqs, not only the last change.
            Rows = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, strSQL, DSPreReqs)
            ' Deleted rows are dropped from the table here, so they are not deleted again on the
            ' next save.
            DSPreReqs.AcceptChanges()
            If Rows = 1 Then
                Return "1 row updated."
            Else
                Return Rows.ToString & " rows updated."
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' A prerequisite removed from the grid is deleted in the database at once.
    ''' </summary>
    Private Sub GridPreReqs_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles GridPreReqs.UserDeletedRow
        SavePreReqs()
    End Sub
    Private Sub GridPreReqs_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridPreReqs.KeyUp
        ' Mono's grid deletes a row on the Delete key without raising UserDeletedRow.
        If e.KeyCode = Keys.Delete Then SavePreReqs()
    End Sub
    ''' <summary>
    ''' Outside a drag, entering a row shows its activity. During a drag, it starts Timer1, which
    ''' later reselects the activity that was shown.
    ''' </summary>
    Private Sub GridActivities_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridActivities.RowEnter
        Dim D_Code As String
        If DontShowRow Then
            Timer1.Enabled = True
        Else
            ' The grid's empty new-entry row has Nothing in its code cell, and a row without a
            ' code has nothing to show.
            If GridActivities.Rows(e.RowIndex).Cells(0).Value Is Nothing Then Exit Sub
            If IsDBNull(GridActivities.Rows(e.RowIndex).Cells(0).Value) Then Exit Sub
            D_Code = GridActivities.Rows(e.RowIndex).Cells(0).Value
            ShowActivity(D_Code)
        End If
    End Sub

    ''' <summary>
    ''' Same logic as Header4_DragDrop; the prerequisite grid itself is also a drop area.
    ''' </summary>
    Private Sub GridPreReqs_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles GridPreReqs.DragDrop
        Try
            Dim strData() As String
            Dim Activity, M_Name As String
            Dim SelectedActivity As String
            Dim DVRow As Integer
            Dim NewRow As DataRow
            Dim DidDropOnAlreadyDefinedRow As Boolean = False

            strData = Split(e.Data.GetData(DataFormats.Text).ToString, "|")
            If strData(0) = "Activity" Then
                Activity = strData(1)
                M_Name = strData(2)
                SelectedActivity = TextBox1.Text
                If DVSelActivity.Count > 0 Then
                    For DVRow = 0 To DVPreReqs.Count - 1
                        If DVPreReqs.Item(DVRow)("MilestoneCode") = Activity Then
                            DidDropOnAlreadyDefinedRow = True
                            Exit For
                        End If
                    Next
                    ' an activity can not wait for itself
                    If Not DidDropOnAlreadyDefinedRow And Activity <> SelectedActivity Then
                        NewRow = DSPreReqs.Tables(0).NewRow
                        NewRow("ActivityCode") = SelectedActivity
                        NewRow("MilestoneCode") = Activity
                        NewRow("Milestone") = M_Name
                        DSPreReqs.Tables(0).Rows.Add(NewRow)
                        SavePreReqs()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same acceptance rule as Header4_DragEnter.
    ''' </summary>
    Private Sub GridPreReqs_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles GridPreReqs.DragEnter
        Dim strData As String
        If e.Data.GetDataPresent(DataFormats.Text) Then
            strData = e.Data.GetData(DataFormats.Text).ToString
            If e.Data.GetData(DataFormats.Text).ToString.StartsWith("Activity") Then
                e.Effect = DragDropEffects.Copy
            End If
        End If
    End Sub
    Private Sub SelectActivity(ByVal ActivityCode)
        ' Find searches on the sort key, so the view must be sorted by code first; this also
        ' reorders GridActivities.
        DVActivities.Sort = "ActivityCode"
        Dim i As Integer = DVActivities.Find(ActivityCode)
        ' The grid is bound to DVActivities, so the view's index is the grid row. Moving the
        ' current cell raises RowEnter, which shows the activity.
        GridActivities.CurrentCell = GridActivities.Rows(i).Cells(0)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first, so it fires once per drag.
        Timer1.Enabled = False
        ' Cleared before selecting, so the RowEnter raised by SelectActivity shows the activity
        ' instead of restarting the timer.
        DontShowRow = False
        SelectActivity(TextBox1.Text)
    End Sub
End Class
