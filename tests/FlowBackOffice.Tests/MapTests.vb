''' <summary>The map of jobs: markers, a user dropped on a job, and re-scheduling from a marker.</summary>
Public Class MapTests
    ''' <summary>
    ''' Job 1 is open, job 2 is assigned to bob, job 3 is completed and job 4 is at 0,0. Only jobs 1
    ''' and 2 get markers.
    ''' </summary>
    Public Sub New()
        NewWorkGroup()
        Exec("INSERT INTO JobTypes (JobTypeID, JobType) VALUES (1, 'Meter');")
        Exec("INSERT INTO Jobs (JobTypeID, ReqDate, latitude, longitude) VALUES (1, '2025-01-10 00:00:00', -41.3, 174.7);")
        Exec("INSERT INTO Jobs (JobTypeID, ReqDate, AssignedTo, latitude, longitude) VALUES (1, '2025-01-10 00:00:00', 'bob', -41.2, 174.8);")
        Exec("INSERT INTO Jobs (JobTypeID, ReqDate, CompleteDate, latitude, longitude) VALUES (1, '2025-01-10 00:00:00', '2025-01-11 00:00:00', -41.25, 174.75);")
        Exec("INSERT INTO Jobs (JobTypeID, ReqDate, latitude, longitude) VALUES (1, '2025-01-10 00:00:00', 0, 0);")
    End Sub

    <Fact>
    Public Sub MarkersShowOpenJobsAndTakeUsersAndNewDates()
        Ui.Run(Sub()
                   Forms.frmMap.Show()
                   Try
                       Dim Markers As List(Of PictureBox) = Forms.frmMap.Panel1.Controls.OfType(Of PictureBox).ToList()
                       Assert.Equal(2, Markers.Count)
                       ' Each marker's Tag is a "|"-separated string. Field 4 is the job number,
                       ' and field 3 reads 2 for the unassigned job and 3 for bob's.
                       Dim Open As PictureBox = Markers.Single(Function(m) Split(m.Tag, "|")(4) = "1")
                       Assert.Equal("2", Split(Open.Tag, "|")(3))
                       Assert.Equal("3", Split(Markers.Single(Function(m) Split(m.Tag, "|")(4) = "2").Tag, "|")(3))
                       Assert.NotNull(Open.Image)
                       ' North up: the job further north sits higher on the map.
                       Assert.True(Markers.Single(Function(m) Split(m.Tag, "|")(4) = "2").Top < Open.Top)
                       ' Made larger, as when maximised, the map places its markers again by position:
                       ' the north-east job at the top right, the other at the bottom left.
                       Forms.frmMap.Size = New Size(1000, 800)
                       Ui.Pause()
                       Dim Room As Size = Forms.frmMap.Panel1.ClientSize
                       Dim Placed = Forms.frmMap.Panel1.Controls.OfType(Of PictureBox).ToDictionary(Function(m) Split(m.Tag, "|")(4), Function(m) m.Bounds)
                       ' Markers are 100 by 40. After the resize, the north-east job (-41.2,
                       ' 174.8) fills the top-right corner and the south-west job (-41.3, 174.7)
                       ' the bottom-left, so the listed jobs span the whole panel.
                       Assert.Equal(New Rectangle(Room.Width - 100, 0, 100, 40), Placed("2"))
                       Assert.Equal(New Rectangle(0, Room.Height - 40, 100, 40), Placed("1"))
                       Open = Forms.frmMap.Panel1.Controls.OfType(Of PictureBox).Single(Function(m) Split(m.Tag, "|")(4) = "1")

                       ' Dropping "ann" on the marker assigns job 1 to her. It also records the
                       ' current user "tester" as IssuedBy and sets SyncFlag to 2.
                       Drop(Open, "ann")
                       Dim Job As DataRow = Query("Select * from Jobs where JobNo = 1;").Rows(0)
                       Assert.Equal("ann", Job("AssignedTo"))
                       Assert.Equal("tester", Job("IssuedBy"))
                       Assert.Equal(2, CInt(Job("SyncFlag")))

                       ' The marker is looked up again after the drop rather than reused.
                       Open = Forms.frmMap.Panel1.Controls.OfType(Of PictureBox).Single(Function(m) Split(m.Tag, "|")(4) = "1")
                       Dim Head As String = ""
                       Ui.Replies.Enqueue(Sub(f)
                                              Head = Forms.DialogReschedule.lblHead.Text
                                              Forms.DialogReschedule.MonthCalendar1.SetDate(#2/20/2025#)
                                              Ui.Click(f, "OK")
                                          End Sub)
                       ' A right-button MouseUp opens the reschedule dialog, headed with the job
                       ' type and number. OK stores the picked date as job 1's ReqDate, and the
                       ' panel still holds two markers afterwards.
                       Raise(Open, "MouseUp", New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
                       Assert.Equal("Meter 1", Head)
                       Assert.Equal(#2/20/2025#, CDate(Query("Select ReqDate from Jobs where JobNo = 1;").Rows(0)(0)))
                       Assert.Equal(2, Forms.frmMap.Panel1.Controls.Count)
                   Finally
                       Forms.frmMap.Close()
                   End Try
               End Sub)
    End Sub
End Class
