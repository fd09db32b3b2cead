''' <summary>
''' Shows every export rule with its job type name and template header in Grid1, and lets the user
''' add, delete, renumber and edit rules in place. Refreshlist rebuilds the grid from a read-only
''' query, and the load event, the refresh button, a confirmed new-rule dialog and each delete run
''' call it. Column 8 keeps the rule number as last saved, so edits and renumbering can still find
''' the database row. Each edited cell is written back at once as a single-column update through
''' ExecuteXML.
''' </summary>
Public Class frmExportRules
    Private Sub frmExportRules_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Refreshlist()
    End Sub

    Public Sub Refreshlist()
        Dim Recs As New DataView
        Dim strSQL As String
        Try
            ' The inner join drops rules with no matching job type, while the left join keeps
            ' rules with no template header and leaves InfoHeader empty. Rows sort by job type
            ' name, then rule number.
            strSQL = "SELECT ExportRules.JobTypeID, JobTypes.JobType, ExportRules.ExportRuleNo, ExportRules.HeaderID, JobTemplates.InfoHeader, ExportRules.InfoValue, ExportRules.Method, ExportRules.FunctionName, ExportRules.ParameterList"
            strSQL = strSQL & " FROM (ExportRules INNER JOIN JobTypes ON ExportRules.JobTypeID = JobTypes.JobTypeID)"
            strSQL = strSQL & " LEFT JOIN JobTemplates ON (ExportRules.HeaderID = JobTemplates.HeaderID) AND (ExportRules.JobTypeID = JobTemplates.JobTypeID)"
            strSQL = strSQL & " ORDER BY JobTypes.JobType, ExportRules.ExportRuleNo;"
            ' Clearing first lets each new grid row take the same index rowd as its record.
            Grid1.Rows.Clear()
            If OpenRSreadOnly(Recs, strSQL) Then
                For rowd As Integer = 0 To Recs.Count - 1
                    Grid1.Rows.Add()
                    Grid1.Rows(rowd).Cells(0).Value = Recs(rowd)("JobTypeID")
                    Grid1.Rows(rowd).Cells(1).Value = Recs(rowd)("JobType")
                    Grid1.Rows(rowd).Cells(2).Value = Recs(rowd)("ExportRuleNo")
                    Grid1.Rows(rowd).Cells(3).Value = Recs(rowd)("FunctionName")
                    Grid1.Rows(rowd).Cells(4).Value = Recs(rowd)("ParameterList")
                    Grid1.Rows(rowd).Cells(5).Value = Recs(rowd)("InfoHeader")
                    Grid1.Rows(rowd).Cells(6).Value = Recs(rowd)("Method")
                    Grid1.Rows(rowd).Cells(7).Value = Recs(rowd)("InfoValue")
                    ' Hidden copy of the saved rule number, used as the update key once column 2
                    ' is edited.
                    Grid1.Rows(rowd).Cells(8).Value = Recs(rowd)("ExportRuleNo")
                Next rowd
            End If
        Catch ex As Exception
            ' On error the grid keeps whatever rows were filled before the failure.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        Dim dlgResult As DialogResult

        ' Only an OK result reloads; cancelling leaves the grid unchanged.
        dlgResult = DialogNewExport.ShowDialog()
        If dlgResult = Windows.Forms.DialogResult.OK Then
            Call Refreshlist()
        End If
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Dim MsgMain As String
        Dim RetStr As String
        Dim SelNo As Integer
        Dim rowd As Integer
        Dim RuleNo As Integer
        Dim JobTypeID As Integer
        Dim Cmd As String

        Try
            If Grid1.SelectedRows.Count < 1 Then
                MsgBox("Nothing selected")
                Exit Sub
            End If

            ' One row names its rule number and job type in the prompt; several rows give only a
            ' count.
            If Grid1.SelectedRows.Count > 1 Then
                MsgMain = "OK to delete the " & Grid1.SelectedRows.Count.ToString & " selected rules?"
            Else
                MsgMain = "OK to delete Export rule number " + Grid1.SelectedRows(0).Cells(2).Value.ToString + " of '" + Grid1.SelectedRows(0).Cells(1).Value + "'?"
            End If

            If (MsgBox(MsgMain, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel) Then
                Exit Sub
            End If

            ' Each selected row is deleted by its job type and rule number. The result of each
            ' delete is shown in turn.
            For SelNo = 0 To Grid1.SelectedRows.Count - 1
                rowd = Grid1.SelectedRows(SelNo).Index
                JobTypeID = Grid1.Rows(rowd).Cells(0).Value
                RuleNo = Grid1.Rows(rowd).Cells(2).Value

                Cmd = "Delete * from ExportRules " _
                & "Where ((JobTypeID = " & JobTypeID.ToString _
                & ") AND (ExportRuleNo = " & RuleNo.ToString & "));"

                RetStr = ExecuteXML(Cmd)
                MsgBox(RetStr)
            Next SelNo
            ' rowd still holds the grid index of the last selected row processed.
            Call Refreshlist()
            ' After the reload, selects the row above the last deleted row's old position, or the
            ' last row when the shorter list ends before it; row 0 has nothing above it.
            If rowd > 0 And Grid1.RowCount > 0 Then
                Grid1.Rows(Math.Min(rowd, Grid1.RowCount) - 1).Cells(1).Selected = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Grid1_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid1.CellEndEdit
        Dim NewRuleNo As Integer
        Dim xRuleNO As Integer
        Dim xJobTypeID As Integer


        ' Called when someone changes something in a field.
        ' Field to update is the cell currently selected.
        Dim FunctionName As String
        Dim ParameterList As String
        Dim Method As String
        Dim InfoValue As String
        Dim strSQL As String

        Try
            NewRuleNo = 0
            strSQL = ""
            ' The key uses column 8, not column 2. If rule 3 is renumbered to 5, the WHERE clause
            ' still matches ExportRuleNo = 3.
            xJobTypeID = Grid1.Rows(e.RowIndex).Cells(0).Value
            xRuleNO = Grid1.Rows(e.RowIndex).Cells(8).Value

            ' Only columns 2, 3, 4, 6 and 7 build a SET clause.
            If e.ColumnIndex = 2 Then
                ' A non-numeric entry fails this Integer conversion and goes to the handler below.
                NewRuleNo = Grid1.Rows(e.RowIndex).Cells(2).Value
                strSQL = "Update ExportRules SET ExportRuleNo = " & NewRuleNo.ToString
            ElseIf e.ColumnIndex = 3 Then
                FunctionName = Grid1.Rows(e.RowIndex).Cells(3).Value
                ' Single quotes are doubled so the text stays inside the SQL literal; O'Neil
                ' becomes O''Neil.
                strSQL = "Update ExportRules SET FunctionName = '" & Replace(FunctionName, "'", "''") & "'"
            ElseIf e.ColumnIndex = 4 Then
                ParameterList = Grid1.Rows(e.RowIndex).Cells(4).Value
                strSQL = "Update ExportRules SET ParameterList = '" & Replace(ParameterList, "'", "''") & "'"
            ElseIf e.ColumnIndex = 6 Then
                Method = Grid1.Rows(e.RowIndex).Cells(6).Value
                strSQL = "Update Exportrules SET Method = '" & Replace(Method, "'", "''") & "'"
            ElseIf e.ColumnIndex = 7 Then
                InfoValue = Grid1.Rows(e.RowIndex).Cells(7).Value
                strSQL = "Update ExportRules SET InfoValue = '" & Replace(InfoValue, "'", "''") & "'"
            End If

            ' Job type and old rule number together pick out one rule.
            strSQL = strSQL + " Where (JobTypeID = " + xJobTypeID.ToString + ")"
            strSQL = strSQL + " AND (ExportRuleNo = " + xRuleNO.ToString + ");"
            ExecuteXML(strSQL)

            ' Only after the update succeeds does column 8 take the new number, so later edits to
            ' this row match it.
            If e.ColumnIndex = 2 Then
                Grid1.Rows(e.RowIndex).Cells(8).Value = NewRuleNo
            End If

        Catch ex As Exception
            ' On failure the rule number cell reverts to the saved value in column 8.
            Grid1.Rows(e.RowIndex).Cells(2).Value = Grid1.Rows(e.RowIndex).Cells(8).Value
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Reloads from the database, so the grid shows the stored state.
        Call Refreshlist()
    End Sub
End Class
