''' <summary>
''' Shows the Brules rules in Grid1 and lets the user add, delete and edit them, sending each change
''' as SQL through ExecuteXML and showing the message it returns. Refreshlist rebuilds the grid from
''' RulesSQL. It runs on load, after the new-rule dialog returns OK, after deletes and on refresh.
''' Each grid row is keyed by the from job type ID in column 0 and the stored rule number in column
''' 8. Column 8 lets an edit still find its record after the visible rule number in column 2
''' changes. Other buttons open the diagram and export forms as children of frmMDI.
''' </summary>
Public Class frmBrules
    ''' <summary>
    ''' The rules with their job type names and header, before the ORDER BY, for this list and the
    ''' rules diagram. Inner joins list only rules whose from and to job types and header template
    ''' all exist; a rule missing any of them is not shown.
    ''' </summary>
    Friend Const RulesSQL As String = "SELECT Brules.FromJobTypeID, Brules.RuleNo, JobTypes.JobType AS FromJobType," &
        " JobTypes_1.JobType AS ToJobType, JobTemplates.InfoHeader, Brules.InfoValue," &
        " Brules.Method, Brules.DelayDays" &
        " FROM ((Brules INNER JOIN JobTypes ON Brules.FromJobTypeID = JobTypes.JobTypeID)" &
        " INNER JOIN JobTypes AS JobTypes_1 ON Brules.ToJobTypeID = JobTypes_1.JobTypeID)" &
        " INNER JOIN JobTemplates ON (Brules.HeaderID = JobTemplates.HeaderID) AND (Brules.FromJobTypeID = JobTemplates.JobTypeID)"

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        Dim dlgResult As DialogResult

        ' Only an OK result reloads the grid; cancelling leaves it as it was.
        dlgResult = DialogNewBrule.ShowDialog()
        If dlgResult = System.Windows.Forms.DialogResult.OK Then
            Refreshlist()
        End If
    End Sub

    Private Sub frmBrules_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Refreshlist()
    End Sub

    Public Sub Refreshlist()
        Dim MyDataView = New DataView
        Dim strSQL As String
        Dim i As Integer

        Try

            strSQL = RulesSQL & " ORDER BY Brules.FromJobTypeID, Brules.RuleNo;"
            ' The grid is cleared before the read, so if OpenRSreadOnly fails the method exits
            ' with an empty grid rather than old rows.
            Grid1.Rows.Clear()

            If Not OpenRSreadOnly(MyDataView, strSQL) Then Exit Sub
            ' Because the grid was just emptied, grid row i always matches view record i.
            For i = 0 To MyDataView.Count - 1
                Grid1.Rows.Add()
                Grid1.Rows(i).Cells(0).Value = MyDataView.Item(i).Item("FromJobTypeID")
                Grid1.Rows(i).Cells(1).Value = MyDataView.Item(i).Item("FromJobType")
                Grid1.Rows(i).Cells(2).Value = MyDataView.Item(i).Item("RuleNo")
                Grid1.Rows(i).Cells(3).Value = MyDataView.Item(i).Item("ToJobType")
                Grid1.Rows(i).Cells(4).Value = MyDataView.Item(i).Item("InfoHeader")
                Grid1.Rows(i).Cells(5).Value = MyDataView.Item(i).Item("Method")
                Grid1.Rows(i).Cells(6).Value = MyDataView.Item(i).Item("InfoValue")
                Grid1.Rows(i).Cells(7).Value = MyDataView.Item(i).Item("DelayDays")
                ' This second copy of the rule number is the one CellEndEdit uses in its WHERE
                ' clause, so it must keep the value stored in the database.
                Grid1.Rows(i).Cells(8).Value = MyDataView.Item(i).Item("RuleNo")
            Next i

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Dim intFromJobTypeID As Integer, intRuleNo As Integer
        Dim strSQL As String, strMessage As String
        Dim i As Integer, intDeleteRow As Integer

        Try

            ' SelectedRows counts only whole selected rows, so selecting just a cell counts as
            ' nothing selected.
            If Me.Grid1.SelectedRows.Count < 1 Then
                MsgBox("Nothing selected")
                Exit Sub
            ElseIf Me.Grid1.SelectedRows.Count > 1 Then
                strMessage = "OK to delete the " & Me.Grid1.SelectedRows.Count.ToString & " selected rules?"
            Else
                strMessage = "OK to delete rule number " + Me.Grid1.SelectedRows(0).Cells(2).Value.ToString + " of '" + Me.Grid1.SelectedRows(0).Cells(1).Value + "'?"
            End If

            If MsgBox(strMessage, MsgBoxStyle.OkCancel) = vbCancel Then Exit Sub

            ' Each rule is deleted by its from job type ID and the rule number in column 2, with
            ' one message per row. After the loop, intDeleteRow holds the index of the last entry
            ' in SelectedRows.
            For i = 0 To Me.Grid1.SelectedRows.Count - 1
                intDeleteRow = Me.Grid1.SelectedRows(i).Index
                intFromJobTypeID = Me.Grid1.Rows(intDeleteRow).Cells(0).Value
                intRuleNo = Me.Grid1.Rows(intDeleteRow).Cells(2).Value
                strSQL = "Delete * from Brules Where ((FromJobTypeID = " & intFromJobTypeID.ToString & ") AND (RuleNo = " & intRuleNo.ToString & "));"
                strMessage = ExecuteXML(strSQL)
                MsgBox(strMessage)
            Next i

            Refreshlist()

            ' Selects the row just above the last deleted row's old position, or the last row when
            ' the shorter list ends before it; nothing is selected when that was row 0.
            If intDeleteRow > 0 And Me.Grid1.RowCount > 0 Then Me.Grid1.Rows(Math.Min(intDeleteRow, Me.Grid1.RowCount) - 1).Cells(0).Selected = True

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    Private Sub Grid1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid1.CellEndEdit
        Dim strSQL As String
        Dim intRuleNo As Integer, intOldRuleNo As Integer, strMessage As String
        Dim intFromJobtypeID As Integer
        Dim strMethod As String, strInfo As String, intDelay As Integer

        Try
            intRuleNo = 0
            strSQL = ""
            ' The record is located by column 8, not column 2, because column 2 may already hold
            ' the newly typed rule number.
            intFromJobtypeID = Me.Grid1.Rows(e.RowIndex).Cells(0).Value
            intOldRuleNo = Me.Grid1.Rows(e.RowIndex).Cells(8).Value

            ' Only edits to columns 2, 5, 6 and 7 build a SET clause.
            If e.ColumnIndex = 2 Then
                ' A non-numeric entry fails this integer conversion and goes to the Catch block,
                ' which restores the old number.
                intRuleNo = Me.Grid1.Rows(e.RowIndex).Cells(2).Value
                strSQL = "Update Brules SET RuleNo = " & intRuleNo.ToString
            ElseIf e.ColumnIndex = 5 Then
                strMethod = Me.Grid1.Rows(e.RowIndex).Cells(5).Value
                ' Doubling single quotes keeps the text inside one SQL string literal; for
                ' example, O'Neil is sent as 'O''Neil'.
                strSQL = "Update Brules SET Method = '" & Replace(strMethod, "'", "''") & "'"
            ElseIf e.ColumnIndex = 6 Then
                strInfo = Me.Grid1.Rows(e.RowIndex).Cells(6).Value
                strSQL = "Update Brules SET InfoValue = '" & Replace(strInfo, "'", "''") & "'"
            ElseIf e.ColumnIndex = 7 Then
                intDelay = Me.Grid1.Rows(e.RowIndex).Cells(7).Value
                strSQL = "Update Brules SET DelayDays = " & intDelay.ToString
            End If

            'add the where criteria to the SQL statement:
            strSQL = strSQL & " Where (FromJobTypeID = " & intFromJobtypeID.ToString & ") AND (RuleNo = " & intOldRuleNo.ToString & ");"
            strMessage = ExecuteXML(strSQL)
            MsgBox(strMessage)

            If e.ColumnIndex = 2 Then
                ' After a renumber, column 8 takes the new number so that later edits to this row
                ' match the renamed record.
                Me.Grid1.Rows(e.RowIndex).Cells(8).Value = intRuleNo
            End If

        Catch ex As Exception
            ' On any failure, column 2 is reset from column 8, which still holds the number last
            ' read or saved, whichever column was being edited.
            Me.Grid1.Rows(e.RowIndex).Cells(2).Value = Me.Grid1.Rows(e.RowIndex).Cells(8).Value
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Refreshlist()
    End Sub

    Private Sub cmdDiagram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiagram.Click
        ' Shows the form as a child of frmMDI and restores it if it is minimized. It also comes to
        ' the front if it was already open.
        frmBrulesDiag.MdiParent = frmMDI
        frmBrulesDiag.Show()
        frmBrulesDiag.WindowState = FormWindowState.Normal
        frmBrulesDiag.BringToFront()
    End Sub

    Private Sub cmdExportRules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportRules.Click
        ' Same steps as the diagram button, applied to the export form.
        frmExportRules.MdiParent = frmMDI
        frmExportRules.Show()
        frmExportRules.WindowState = FormWindowState.Normal
        frmExportRules.BringToFront()

    End Sub
End Class
