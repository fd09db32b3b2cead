''' <summary>
''' Shows each open job that has a position as a marker on Panel1, and turns the marker events that
''' PicControl forwards with the marker's Tag into actions on the job. LoadMarkers clears Markers,
''' reads the jobs through gXMLdbservice and places each marker with MapPos. It runs on load, on
''' each panel resize once Markers exists, after DialogReschedule returns OK and after a drop
''' assigns a job. ObjectMouseDown records the button that ObjectClicked then checks, so only a left
''' click opens the job card, while a right-button release hands the Tag on through RightMouseTag.
''' </summary>
Public Class frmMap
    ' PicControl shows StdMsg when the mouse leaves a marker, and DialogReschedule reads the job
    ' from RightMouseTag.
    Public StdMsg As String = "Right-click a job to re-schedule it. Drop a user from the workforce on a job to assign it."
    ''' <summary>
    ''' Holds the whole Tag of the marker last released with the right button, in the form
    ''' "name|lat|long|type|id".
    ''' </summary>
    Public RightMouseTag As String = ""
    Dim DownTag As String = ""
    ''' <summary>
    ''' Set on each mouse down, because the Click that follows carries no button; ObjectClicked
    ''' reads it.
    ''' </summary>
    Dim DownButton As MouseButtons
    Dim Markers As PicControl

    Private Sub frmMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Markers and its icons must exist before LoadMarkers adds any marker, so each job marker
        ' gets its image.
        Markers = New PicControl(Panel1)
        Markers.CreateImageList()
        ShowMsg(StdMsg)
        LoadMarkers()
    End Sub

    ''' <summary>
    ''' One marker for each open job with a position, placed with north up and scaled so that all
    ''' of them fit the panel.
    ''' </summary>
    Public Sub LoadMarkers()
        Dim Sql As String
        Dim DS As DataSet
        Dim Row As DataRow
        Dim ky As Integer
        Dim MinLat, MaxLat, MinLong, MaxLong, Lat, Lng As Double
        Dim ObjType As Byte
        Dim Pic As PictureBox
        Try
            ' Remove drops the last marker each time, and the loop's end is read once, so Count
            ' passes empty the list.
            For ky = 0 To Markers.Count - 1
                Markers.Remove()
            Next
            Sql = "SELECT Jobs.JobNo, JobTypes.JobType, Jobs.AssignedTo, Jobs.latitude, Jobs.longitude"
            Sql = Sql & " FROM Jobs INNER JOIN JobTypes ON Jobs.JobTypeID = JobTypes.JobTypeID"
            Sql = Sql & " WHERE (Jobs.CompleteDate is Null) AND (Jobs.latitude<>0) AND (Jobs.longitude<>0);"
            DS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, Sql)
            If DS.Tables(0).Rows.Count < 1 Then Exit Sub
            MinLat = Double.MaxValue : MaxLat = Double.MinValue
            MinLong = Double.MaxValue : MaxLong = Double.MinValue
            For Each Row In DS.Tables(0).Rows
                MinLat = Math.Min(MinLat, Row("latitude")) : MaxLat = Math.Max(MaxLat, Row("latitude"))
                MinLong = Math.Min(MinLong, Row("longitude")) : MaxLong = Math.Max(MaxLong, Row("longitude"))
            Next
            For Each Row In DS.Tables(0).Rows
                Lat = Row("latitude")
                Lng = Row("longitude")
                ' 2 is a job not yet assigned, 3 an assigned job.
                If IsDBNull(Row("AssignedTo")) OrElse Row("AssignedTo") = "" Then ObjType = 2 Else ObjType = 3
                ' Field 0 of the Tag is the shown name and field 4 the job number, which
                ' ObjectClicked and ObjectDragDrop read back.
                Pic = Markers.AddNewPic(Row("JobType") & " " & Row("JobNo").ToString, Lat, Lng, ObjType, Row("JobNo").ToString)
                ' Latitude is flipped so that north is at the top. With MinLat 51 and MaxLat 52,
                ' Lat 52 becomes 51 and maps to y 0. Room is the panel less the box, so the box
                ' always fits.
                Pic.Location = New Point(MapPos(Lng, MinLong, MaxLong, Panel1.ClientSize.Width - Pic.Width), MapPos(MaxLat - Lat + MinLat, MinLat, MaxLat, Panel1.ClientSize.Height - Pic.Height))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        ' The markers are placed for the panel's size, so a new size places them again.
        If Markers IsNot Nothing Then LoadMarkers()
    End Sub

    Private Function MapPos(ByVal Value As Double, ByVal MinValue As Double, ByVal MaxValue As Double, ByVal Room As Integer) As Integer
        ' A single position, or a single row or column of them, sits in the middle.
        If MaxValue <= MinValue Then Return Math.Max(Room, 0) \ 2
        Return CInt((Value - MinValue) / (MaxValue - MinValue) * Math.Max(Room, 0))
    End Function

    Public Sub ShowMsg(ByVal Msg As String)
        LblMsg.Text = Msg
    End Sub

    Public Sub ObjectMouseDown(ByVal ObjTag As String, ByVal e As MouseEventArgs)
        DownTag = ObjTag
        DownButton = e.Button
    End Sub

    Public Sub ObjectMouseUp(ByVal ObjTag As String, ByVal e As MouseEventArgs)
        If e.Button <> MouseButtons.Right Then Exit Sub
        RightMouseTag = ObjTag
        ' RightMouseTag is set first because the dialog reads it; only an OK reloads the markers.
        If DialogReschedule.ShowDialog = Windows.Forms.DialogResult.OK Then LoadMarkers()
    End Sub

    Public Sub ObjectClicked(ByVal ObjTag As String)
        Dim Fields() As String = Split(ObjTag, "|")
        If DownButton <> MouseButtons.Left Then Exit Sub
        ' Only job markers, types 2 and 3 from Tag field 3, open a card.
        If Fields(3) <> "2" And Fields(3) <> "3" Then Exit Sub
        frmActiveJobCard.MdiParent = frmMDI
        frmActiveJobCard.Show()
        frmActiveJobCard.WindowState = FormWindowState.Normal
        frmActiveJobCard.BringToFront()
        ' Val reads the leading digits of field 4, so a non-numeric job number loads job 0.
        frmActiveJobCard.LoadJobCard(CInt(Val(Fields(4))))
    End Sub

    Public Sub ObjectDragEnter(ByVal ObjTag As String, ByVal e As DragEventArgs)
        ' Only text drops get the Copy effect; with None, DragDrop isn't raised on this marker.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' A user name from the workforce grid dropped on a job assigns the job to that user, with the
    ''' columns that New Jobs' Assign writes.
    ''' </summary>
    Public Sub ObjectDragDrop(ByVal ObjTag As String, ByVal e As DragEventArgs)
        Dim Fields() As String = Split(ObjTag, "|")
        Dim PersonName, SQL As String
        Dim DSx As DataSet
        Try
            If Fields(3) <> "2" And Fields(3) <> "3" Then Exit Sub
            PersonName = e.Data.GetData(DataFormats.Text).ToString
            SQL = "SELECT JobNo, IssuedBy, AssignedTo, AssignedDate, ReqDate, SyncFlag"
            SQL = SQL & " FROM Jobs WHERE (JobNo = " & CInt(Val(Fields(4))).ToString & ");"
            DSx = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)
            If DSx.Tables(0).Rows.Count < 1 Then Exit Sub
            With DSx.Tables(0).Rows(0)
                .Item("IssuedBy") = gUserName
                .Item("AssignedDate") = Now
                .Item("AssignedTo") = PersonName
                ' A required date of today or earlier sets SyncFlag 2; for example, a ReqDate of
                ' yesterday gives a DateDiff of 1.
                If DateDiff(DateInterval.Day, .Item("ReqDate"), Today) >= 0 Then .Item("SyncFlag") = 2
            End With
            gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, SQL, DSx)
            LoadMarkers()
            ShowMsg(Fields(0) & " assigned to " & PersonName)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
