Imports System.Windows.Forms
Imports ADODB
Public Class frmFunctions

    Private Sub frmFunctions_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        LoadFunctions()

    End Sub
    Private Sub LoadFunctions()

        Dim SQLstring As String, rs As New DataView, i As Integer

        Try

            SQLstring = "Select * From FunctionNames ORDER BY FunctionName;"

            Grid1.Rows.Clear()

            If OpenRSreadOnly(rs, SQLstring) Then

                ' The grid was cleared above, so each added row gets index i. For example, three
                ' stored functions fill rows 0, 1 and 2 in name order.
                For i = 0 To rs.Count - 1

                    Grid1.Rows.Add()
                    ' Columns 0, 1 and 2 hold the name, the SQL text and the destination number;
                    ' every other handler reads the cells by these positions, and column 0 is the
                    ' key used to find the row in FunctionNames.
                    Grid1.Rows(i).Cells(0).Value = rs(i).Item("FunctionName")
                    Grid1.Rows(i).Cells(1).Value = rs(i).Item("SQLstring")
                    Grid1.Rows(i).Cells(2).Value = rs(i).Item("DataDestNo")

                Next

            End If

        Catch ex As Exception

            ' Errors are only shown, so a failed load leaves the grid empty or partly filled.
            MsgBox(ex.Message)

        End Try

    End Sub


    Private Sub cmdExecute_Click(sender As System.Object, e As System.EventArgs) Handles cmdExecute.Click

        Dim ResultSet As New Recordset, SQLstring As String, strAsk As String
        Dim RowCount As Integer, i As Integer

        Try

            If Grid1.RowCount < 1 Then
                MsgBox("Nothing Selected")
                Exit Sub
            End If

            ' Both checks must pass before the selected row's cells are read below.
            If Grid1.CurrentRow.Index < 0 Then
                MsgBox("Nothing Selected")
                Exit Sub
            End If

            ' Columns are cleared as well as rows because each query rebuilds the columns from its
            ' own field names.
            Grid2.Rows.Clear()
            Grid2.Columns.Clear()

            ' The selected row's destination number decides which connection is opened for
            ' ConRemote before the statement runs.
            Dim DataDestNo As Integer = CInt(Grid1.CurrentRow.Cells(2).Value)
            If Not OpenDataDestination(DataDestNo) Then
                MsgBox("Cannot open Data Desination")
                Exit Sub
            End If

            ' The parameter box text is merged into the stored SQL before the statement type is
            ' tested, so the test sees the final text.
            SQLstring = ReplaceParameters(Grid1.CurrentRow.Cells(1).Value, ParameterBox.Text)

            ' The test is case-insensitive but looks only at the first characters. A statement
            ' with leading spaces or one starting with another keyword takes the Else branch and
            ' gets the recordset prompt.
            If UCase(SQLstring).StartsWith("SELECT") Then
                ResultSet.CursorType = CursorTypeEnum.adOpenForwardOnly
                ResultSet.LockType = LockTypeEnum.adLockReadOnly
                ResultSet.Open(SQLstring, ConRemote)

                ' On a freshly opened recordset, BOF is true only when no rows came back. The SQL
                ' is shown as well so the merged parameters can be checked.
                If ResultSet.BOF Then
                    MsgBox("No rows returned")
                    MsgBox(SQLstring)
                Else

                    ' One grid column is made per field, with the field name as both key and
                    ' header, before any row is added. This lets the cell index i below match the
                    ' field index.
                    For i = 0 To ResultSet.Fields.Count - 1
                        Grid2.Columns.Add(ResultSet.Fields.Item(i).Name, ResultSet.Fields.Item(i).Name)
                    Next

                    ' The recordset is forward-only, so the rows are copied in a single pass with
                    ' MoveNext.
                    While Not ResultSet.EOF
                        Grid2.Rows.Add()
                        RowCount = (Grid2.RowCount - 1)
                        For i = 0 To ResultSet.Fields.Count - 1
                            Grid2.Rows(RowCount).Cells(i).Value = ResultSet.Fields.Item(i).Value
                        Next
                        ResultSet.MoveNext()
                    End While

                End If
                ResultSet.Close()


            Else

                strAsk = "Do you want to return a recordset?"

                ' Yes opens the statement as a read-only recordset, exactly like the SELECT
                ' branch. No runs it through Execute, and any rows it produces are ignored.
                If MsgBox(strAsk, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                    ResultSet.CursorType = CursorTypeEnum.adOpenForwardOnly
                    ResultSet.LockType = LockTypeEnum.adLockReadOnly
                    ResultSet.Open(SQLstring, ConRemote)

                    If ResultSet.BOF Then
                        MsgBox("No rows returned")
                        MsgBox(SQLstring)
                    Else

                        For i = 0 To ResultSet.Fields.Count - 1
                            Grid2.Columns.Add(ResultSet.Fields.Item(i).Name, ResultSet.Fields.Item(i).Name)
                        Next

                        While Not ResultSet.EOF
                            Grid2.Rows.Add()
                            RowCount = (Grid2.RowCount - 1)
                            For i = 0 To ResultSet.Fields.Count - 1
                                Grid2.Rows(RowCount).Cells(i).Value = ResultSet.Fields.Item(i).Value
                            Next
                            ResultSet.MoveNext()
                        End While

                    End If
                    ResultSet.Close()

                Else

                    ConRemote.Execute(SQLstring)
                    MsgBox("Done!  Please check Company Database")

                End If

            End If


        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub cmdAddNew_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddNew.Click

        Dim SQLstring As String, SQLinsert As String, prompt As String, newName As String
        Dim result As Boolean = True
        Dim i As Integer

        Try

            'CREATE NEW FUNCTION

            prompt = "Enter name for new function (no spaces allowed):"
            newName = InputBox(prompt, "FUNCTION NAME", "")

            ' Cancelling the input box returns an empty string, so nothing is created.
            If newName = "" Then Exit Sub

            newName = Trim(newName)

            ' Each forbidden character clears the flag, and one hit is enough to reject the name.
            If newName.Contains(" ") Then result = False
            If newName.Contains(",") Then result = False
            If newName.Contains("(") Then result = False
            If newName.Contains(")") Then result = False
            If newName.Contains("[") Then result = False
            If newName.Contains("/") Then result = False

            If Not result Then

                MsgBox("The name contains illegal characters.")
                Exit Sub

            End If

            ' A new function starts with this placeholder text and destination 1, so it needs
            ' editing before it does anything useful.
            SQLstring = "Select * from ..."

            SQLinsert = "Insert Into FunctionNames (FunctionName, SQLstring, DataDestNo)"
            ' Only the name has its quotes doubled; the placeholder text contains none.
            SQLinsert = SQLinsert & " Values('" & newName.Replace("'", "''") & "', '" & SQLstring & "', 1);"

            ExecuteXML(SQLinsert)

            ' After the reload, the new row is found by name and its SQL cell is selected, so the
            ' user can type the real statement straight away.
            LoadFunctions()

            For i = 0 To Grid1.RowCount - 1
                If Grid1.Rows(i).Cells(0).Value = newName Then
                    Grid1.Rows(i).Cells(1).Selected = True
                    Exit For
                End If
            Next

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub Grid1_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid1.CellEndEdit

        'UPDATE THE FUNCTION SQLstring

        Dim result As Boolean = False
        Dim tempName As String, promptValue As String, UpdateString As String
        Dim SQLstring As String, RowCount As Integer, ds As DataSet

        Try

            ' A row index of -1 means a header cell, which has nothing to save.
            If e.RowIndex < 0 Then Exit Sub

            ' When column 0 is edited, the flag stays False and nothing is written, because the
            ' name is the lookup key.
            If e.ColumnIndex > 0 Then 'FIRST COLUMN NOT EDITABLE

                SQLstring = Grid1.Rows(e.RowIndex).Cells(1).Value
                tempName = Grid1.Rows(e.RowIndex).Cells(0).Value

                ' A change to the SQL text asks for confirmation first. A change to the
                ' destination number is saved at once, but both values are written in either case.
                If e.ColumnIndex = 1 Then

                    promptValue = "OK to update function '" & tempName & "' to"
                    promptValue = promptValue & vbNewLine & vbNewLine & SQLstring
                    If MsgBox(promptValue, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then result = True

                Else

                    result = True

                End If

            End If

            If result Then 'UPDATE IN DB

                ' The same select text is used to fetch the row and is then passed to UpdateData
                ' together with the changed dataset.
                UpdateString = "Select * from FunctionNames Where (FunctionName = '" & tempName.Replace("'", "''") & "');"
                ds = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, UpdateString)

                ' Only the first row returned is changed, even if the name matches more than one
                ' row.
                If ds.Tables(0).Rows.Count > 0 Then ' FOUND IT IN XML DATABASE
                    ds.Tables(0).Rows(0).Item("SQLstring") = SQLstring
                    ds.Tables(0).Rows(0).Item("DatadestNo") = Grid1.Rows(e.RowIndex).Cells(2).Value
                    ' The count returned by the update is stored but not checked.
                    RowCount = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, UpdateString, ds)
                Else
                    MsgBox("Function Not found")
                End If

            End If

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub Grid1_UserDeletedRow(sender As Object, e As System.Windows.Forms.DataGridViewRowEventArgs) Handles Grid1.UserDeletedRow

        Dim tempName As String, promptValue As String, SQLdelete As String

        Try

            tempName = e.Row.Cells(0).Value

            promptValue = "OK to remove function '" & tempName & "'?"

            If MsgBox(promptValue, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                ' IsAccess chooses between the Access form "Delete *" and the plain DELETE FROM
                ' syntax.
                If IsAccess Then
                    SQLdelete = "Delete * From FunctionNames Where (FunctionName = '" & tempName.Replace("'", "''") & "');"
                Else
                    SQLdelete = "Delete From FunctionNames Where (FunctionName = '" & tempName.Replace("'", "''") & "');"
                End If
                ExecuteXML(SQLdelete)
            Else
                ' The row has already left the grid, so cancelling reloads the table to bring it
                ' back.
                LoadFunctions()
            End If

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub Grid1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Grid1.KeyDown
        ' Mono's grid removes rows on the Delete key without raising UserDeletedRow, so each row is handed on here first;
        ' a cancelled row reloads the grid, which ends the delete.
        If e.KeyCode = Keys.Delete AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then
            ' The selection is copied to a list first, because deleting or reloading changes the
            ' grid's collections while the loop runs.
            For Each Row As DataGridViewRow In Grid1.SelectedRows.Cast(Of DataGridViewRow).ToList()
                ' A row that is no longer attached to the grid was removed by a reload after a
                ' cancel, so the remaining rows are not offered.
                If Row.DataGridView Is Nothing Then Exit For
                Grid1_UserDeletedRow(Grid1, New DataGridViewRowEventArgs(Row))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reloading throws away the grid's current contents and shows what is in FunctionNames now.
    ''' </summary>
    Private Sub cmdReload_Click(sender As System.Object, e As System.EventArgs) Handles cmdReload.Click

        LoadFunctions()

    End Sub


End Class
