Imports System.Net.Mail
Imports System.Web
Imports Microsoft.Office.Interop


Public Class frmPersons
    ''' <summary>
    ''' Fieldnames maps each grid column index to the Persons column behind it, so CellEndEdit and
    ''' cmdDelete can write back by index; LoadPersons fills it, so it must run before any edit or
    ''' delete.
    ''' </summary>
    Private Fieldnames(5) As String

    Private Sub frmPersons_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadPersons()
        ' PersonsOpen stays True while the form exists and is cleared again in the Disposed
        ' handler.
        PersonsOpen = True

    End Sub

    Private Sub LoadPersons()
        Dim cnt As Integer
        Dim RowIndex As Integer
        Dim RS As New DataView
        Dim sSQL As String

        Try

            ' Clearing first lets LoadPersons run again after an add or delete without duplicating
            ' rows.
            Grid1.Rows.Clear()

            Fieldnames(0) = "UserName"
            Fieldnames(1) = "Name"
            Fieldnames(2) = "Password"
            Fieldnames(3) = "IsActive"
            If IsPowerMap = False Then
                sSQL = "Select * From Persons ORDER BY [Name]"
                Grid1.Columns(4).HeaderText = "Last Job"
                Fieldnames(4) = "LastJobNo"
                Fieldnames(5) = "LastJobDate"
                cmdAdduser.Enabled = True
            Else
                ' The PowerMap query aliases PayNo, the joined first name and surname, and pcode
                ' to the names the fill loop reads, so one loop serves both layouts; only
                ' divisions with an ID below 255 are listed.
                sSQL = "SELECT Persons.PayNo AS UserName, Persons.FirstName + ' ' + Persons.Surname AS Name, Divisions.Division, Persons.IsActive, Persons.pcode AS [Password], Persons.LastDate"
                sSQL += " FROM Persons INNER JOIN Divisions ON Persons.DivisionID = Divisions.DivisionID"
                sSQL += " WHERE (Persons.DivisionID < 255)"
                sSQL += " ORDER BY Persons.DivisionID, Persons.FirstName;"
                Grid1.Columns(4).HeaderText = "Division"
                ' The user name and password shown are the aliased PayNo and pcode.
                Fieldnames(0) = "PayNo"
                Fieldnames(2) = "pcode"
                Fieldnames(4) = "LastJobNo"
                Fieldnames(5) = "LastDate"
                ' Adding users is only offered outside PowerMap mode.
                cmdAdduser.Enabled = False
            End If

            ' If OpenRSreadOnly returns False, the grid is left empty.
            If OpenRSreadOnly(RS, sSQL) Then
                For cnt = 0 To RS.Count - 1

                    Grid1.Rows.Add()
                    RowIndex = Grid1.RowCount - 1
                    Grid1.Rows(RowIndex).Cells(0).Value = RS(cnt).Item("UserName")
                    Grid1.Rows(RowIndex).Cells(1).Value = RS(cnt).Item("Name")
                    ' A null password leaves the cell without a value.
                    If Not IsDBNull(RS(cnt).Item("Password")) Then Grid1.Rows(RowIndex).Cells(2).Value = RS(cnt).Item("Password")
                    Grid1.Rows(RowIndex).Cells(3).Value = RS(cnt).Item("IsActive")
                    ' Cells 4 and 5 hold the last job number and date, or the division and last
                    ' date, depending on the mode.
                    If IsPowerMap = False Then
                        Grid1.Rows(RowIndex).Cells(4).Value = RS(cnt).Item("LastJobNo")
                        Grid1.Rows(RowIndex).Cells(5).Value = RS(cnt).Item("LastJobDate")
                    Else
                        Grid1.Rows(RowIndex).Cells(4).Value = RS(cnt).Item("Division")
                        Grid1.Rows(RowIndex).Cells(5).Value = RS(cnt).Item("LastDate")
                    End If

                Next
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub frmPersons_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        PersonsOpen = False
    End Sub

    Private Sub cmdAdduser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdduser.Click
        Dim Prompt As String
        Dim xSql As String
        Dim RowsAdded As Integer
        Dim newRS As DataSet
        Dim NewRec As DataRow
        Dim UserName As String

        Prompt = "New Username:"
        UserName = InputBox(Prompt, "USERNAME")
        ' InputBox returns an empty string on Cancel as well as on blank input, so both end here.
        If UserName = "" Then Exit Sub
        Try
            ' Doubling single quotes keeps the name inside the SQL literal, e.g. O'Neil becomes
            ' O''Neil.
            xSql = "Select * from Persons WHERE (Username = '" & Replace(UserName, "'", "''") & "');"
            ' The query serves both as the existence check and, when it returns no rows, as the
            ' table template for the new row; InsertData is given the same SQL.
            newRS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, xSql)
            If newRS.Tables(0).Rows.Count > 0 Then
                Prompt = "Username exists!"
                MsgBox(Prompt)
            Else
                NewRec = newRS.Tables(0).NewRow
                NewRec("UserName") = UserName
                ' With the list ordered by Name, this placeholder sorts toward the end.
                NewRec("Name") = "ZZ_New User"
                NewRec("Password") = "1234"
                NewRec("IsActive") = 1
                newRS.Tables(0).Rows.Add(NewRec)
                RowsAdded = gXMLdbservice.InsertData(gGroupname, gUserName, gPassword, xSql, newRS)
            End If

            ' The grid is reloaded whether the name already existed or was inserted.
            LoadPersons()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Grid1_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid1.CellEndEdit
        Dim cnt As Integer
        Dim xsql As String
        Dim newRS As DataSet
        Dim UserName As String
        Dim Names() As String

        Try
            ' Username is the Access (Which we cannot change)
            UserName = Grid1.Rows(e.RowIndex).Cells(0).Value
            ' The row is found by the value in column 0, matched against Fieldnames(0), which is
            ' UserName or PayNo depending on the mode.
            xsql = "Select * From Persons Where (" & Fieldnames(0) & " = '" & Replace(UserName, "'", "''") & "');"
            newRS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, xsql)
            If newRS.Tables(0).Rows.Count > 0 Then
                If IsPowerMap And e.ColumnIndex = 1 Then
                    ' The name shown is FirstName + ' ' + Surname: its first word goes back to
                    ' FirstName, the rest to Surname.
                    Names = Split(Grid1.Rows(e.RowIndex).Cells(1).Value & " ", " ", 2)
                    newRS.Tables(0).Rows(0).Item("FirstName") = Names(0)
                    newRS.Tables(0).Rows(0).Item("Surname") = Trim(Names(1))
                Else
                    ' Any other column is written back under its Fieldnames entry, into the first
                    ' matching row only.
                    newRS.Tables(0).Rows(0).Item(Fieldnames(e.ColumnIndex)) = Grid1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                End If
                ' UpdateData receives the same select statement that produced newRS, along with
                ' the changed DataSet.
                cnt = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, xsql, newRS)
            Else
                MsgBox("Row not found")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub cmdPublish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sRecord As String
        Dim wUsers As System.Net.WebClient
        Dim result As String
        Dim strURL As String

        Try
            ' The record is pipe-delimited: username, password, then the group name twice.
            sRecord = Grid1.CurrentRow.Cells(0).Value
            sRecord += "|" & Grid1.CurrentRow.Cells(2).Value
            sRecord += "|" & gGroupname
            sRecord += "|" & gGroupname

            wUsers = New System.Net.WebClient()
            Cursor.Current = Cursors.WaitCursor
            ' DoEvents lets the wait cursor show before the blocking upload starts.
            Application.DoEvents()
            wUsers.Proxy = LocalProxy
            wUsers.Credentials = LocalProxy.Credentials
            ' The record is posted through LocalProxy to xmlservice.aspx?user on the configured
            ' website, and the server's reply is shown as it is.
            strURL = My.Settings.WebSite & "/xmlservice.aspx?user"
            result = wUsers.UploadString(strURL, sRecord)
            Cursor.Current = Cursors.Default
            MsgBox(result)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Grid1_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles Grid1.CellMouseDown
        ' This tests for mousedown on the FIRST col - it MUST have a value for dragdrop
        If e.RowIndex >= 0 And e.ColumnIndex = 0 Then
            Dim wCellname As String
            wCellname = Grid1.Rows(e.RowIndex).Cells(0).Value
            Grid1.DoDragDrop(wCellname, DragDropEffects.Copy)
        End If
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim sSQL As String
        Dim result As String
        Dim prompt As String

        prompt = ""
        ' With no current row there is nothing to name or delete.
        If Grid1.CurrentRow Is Nothing Then Exit Sub
        prompt = "OK to delete '" + Grid1.CurrentRow.Cells(0).Value + "'?"
        If MsgBox(prompt, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub

        Try
            ' Appending "" turns a null cell into an empty string before Replace, and the key
            ' column comes from Fieldnames(0), as in CellEndEdit.
            sSQL = "Delete * From Persons WHERE (" & Fieldnames(0) & " = '" + Replace(Grid1.CurrentRow.Cells(0).Value & "", "'", "''") + "');"
            ' The text returned by ExecuteXML is shown to the user, and the grid is then reloaded.
            result = ExecuteXML(sSQL)
            MsgBox(result)
            LoadPersons()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
