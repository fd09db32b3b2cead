''' <summary>
''' Lets the user assign people to job types within zones, each with a rank order. Load fills the
''' person and zone lists and the job-type grid, then reads every PersonJobTypes row into DSMain.
''' DVMain filters those rows by the job type current in Grid1 and the zone selected in AreaList,
''' and shows them in Grid2 sorted by RankNo. Changing the job-type cell or the zone re-filters that
''' view, and adding a person appends a row to DSMain. Save sends DSMain's changes back through
''' gXMLdbservice, then reloads the table and reapplies the filter.
''' </summary>
Public Class frmJobPersons
    Private DSMain As DataSet
    Private DVMain As DataView
    ''' <summary>
    ''' True while the form loads, so the handlers skip their work; binding the lists and grid
    ''' raises their events before DVMain has been created.
    ''' </summary>
    Private LoadBusy As Boolean
    '
    Private Sub frmJobPersons_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DVPersons As New DataView
        Dim DVZones As New DataView
        Dim DVJobTypes As New DataView
        Dim SQL As String
        '
        Try
            LoadBusy = True
            SQL = "Select UserName, Name from Persons;"
            If OpenRSreadOnly(DVPersons, SQL) Then
                DVPersons.Sort = "Name"
                PersonList.DataSource = DVPersons
                PersonList.DisplayMember = "Name"
            End If
            SQL = "Select * From Zones;"
            If OpenRSreadOnly(DVZones, SQL) Then
                DVZones.Sort = "Zone"
                ' Setting the data source raises SelectedIndexChanged, and LoadBusy makes that
                ' handler return before it touches DVMain, which is still Nothing at this point.
                AreaList.DataSource = DVZones
                AreaList.DisplayMember = "Zone"
            End If
            '
            SQL = "Select JobTypeID, JobType from JobTypes;"
            '
            Grid1.AutoGenerateColumns = False
            '
            If OpenRSreadOnly(DVJobTypes, SQL) Then
                DVJobTypes.Sort = "JobType"
            End If
            Grid1.Columns(0).DataPropertyName = "JobTypeID"
            Grid1.Columns(1).DataPropertyName = "JobType"
            Grid1.DataSource = DVJobTypes
            '
            SQL = "SELECT UserName, JobTypeID, ZoneID, RankNo"
            SQL &= " FROM PersonJobTypes;"
            DSMain = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassWord, SQL)
            '
            '
            DVMain = New DataView(DSMain.Tables(0), "JobTypeID=0", "RankNo", DataViewRowState.CurrentRows)
            Grid2.AutoGenerateColumns = False
            Grid2.Columns(0).DataPropertyName = "UserName"
            Grid2.Columns(1).DataPropertyName = "JobTypeID"
            Grid2.Columns(2).DataPropertyName = "ZoneID"
            Grid2.Columns(3).DataPropertyName = "RankNo"
            Grid2.DataSource = DVMain
            LoadBusy = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim SQL As String
        Dim RowsChanged As Integer
        Dim Filter As String
        'Attempt to save user personnel responsibilities.
        SQL = "Select UserName, JobTypeID, ZoneID, RankNo From PersonJobTypes"
        Try
            ' The grid holds its current row in an open edit; ending it puts that row's changes in DSMain.
            Me.BindingContext(DVMain).EndCurrentEdit()
            ' UpdateData gets the whole DataSet along with the select text for the table, and the
            ' count it returns is shown to the user.
            RowsChanged = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassWord, SQL, DSMain)
            SQL = RowsChanged.ToString & " rows updated."
            MsgBox(SQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        'Rebuild the data source.
        If Grid1.CurrentRow Is Nothing Then
            Filter = "(JobTypeID = 0)"
        Else
            Filter = "(JobTypeID = " & Grid1.CurrentRow.Cells(0).Value.ToString & ")"
        End If
        If AreaList.SelectedIndex < 0 Then
            Filter &= " AND (ZoneID = 0)"
        Else
            Filter &= " AND (ZoneID = " & AreaList.SelectedItem(0).ToString & ")"
        End If
        ' A fresh read replaces DSMain, so rows still held only in the old DataSet are gone, and
        ' the view is rebuilt on the new table.
        DSMain = New DataSet
        SQL = "SELECT UserName, JobTypeID, ZoneID, RankNo"
        SQL &= " FROM PersonJobTypes;"
        DSMain = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassWord, SQL)
        DVMain = New DataView(DSMain.Tables(0), Filter, "RankNo", DataViewRowState.CurrentRows)
        Grid2.DataSource = DVMain
    End Sub

    Private Sub Grid1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid1.CellEnter
        Dim Filter As String
        '
        If LoadBusy Then Exit Sub
        Try
            If Grid1.CurrentRow Is Nothing Then
                Filter = "(JobTypeID = 0)"
            Else
                ' Cells(0) is bound to JobTypeID, and the zone value is the first column of the
                ' selected Zones row. With job type 5 and zone 2 selected, the filter reads
                ' (JobTypeID = 5) AND (ZoneID = 2).
                Filter = "(JobTypeID = " & Grid1.CurrentRow.Cells(0).Value.ToString & ")"
            End If
            If AreaList.SelectedIndex < 0 Then
                Filter &= " AND (ZoneID = 0)"
            Else
                Filter &= " AND (ZoneID = " & AreaList.SelectedItem(0).ToString & ")"
            End If
            DVMain.RowFilter = Filter
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdAddPerson_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddPerson.Click
        Dim PersonRow As DataRow
        Dim JobTypeID As Integer
        Dim UserName As String
        Dim ZoneID As Integer
        Dim Rank As Integer
        '
        If PersonList.SelectedIndex < 0 Then
            MsgBox("Please select a person")
            Exit Sub
        End If
        If Grid1.CurrentRow Is Nothing Then Exit Sub
        ' Item 0 of the selected row is UserName, the first column of the persons query.
        UserName = CStr(PersonList.SelectedItem(0))
        JobTypeID = CInt(Grid1.CurrentRow.Cells(0).Value)
        If AreaList.SelectedIndex < 0 Then
            ZoneID = 0
        Else
            ZoneID = CInt(AreaList.SelectedItem(0))
        End If
        ' The view is filtered to the selected job type and area (at load it still shows job type 0),
        ' and the new person is ranked after everyone in it. If three are shown, the new rank is 4.
        DVMain.RowFilter = "(JobTypeID = " & JobTypeID.ToString & ") AND (ZoneID = " & ZoneID.ToString & ")"
        Rank = DVMain.Count + 1
        '   
        PersonRow = DSMain.Tables(0).NewRow
        PersonRow("JobTypeID") = JobTypeID
        PersonRow("UserName") = UserName
        PersonRow("ZoneID") = ZoneID
        PersonRow("RankNo") = Rank
        ' The row exists only in DSMain until cmdSave sends it. It matches the filter just set, so
        ' it shows in Grid2 straight away.
        DSMain.Tables(0).Rows.Add(PersonRow)
    End Sub

    Private Sub AreaList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AreaList.SelectedIndexChanged
        Dim Filter As String
        '
        Try
            ' Picking a zone re-filters Grid2 the same way as entering a job-type cell, using 0
            ' for any part that has no selection.
            If LoadBusy Then Exit Sub
            If Grid1.CurrentRow Is Nothing Then
                Filter = "(JobTypeID = 0)"
            Else
                Filter = "(JobTypeID = " & Grid1.CurrentRow.Cells(0).Value.ToString & ")"
            End If
            If AreaList.SelectedIndex < 0 Then
                Filter &= " AND (ZoneID = 0)"
            Else
                Filter &= " AND (ZoneID = " & AreaList.SelectedItem(0).ToString & ")"
            End If
            DVMain.RowFilter = Filter
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
