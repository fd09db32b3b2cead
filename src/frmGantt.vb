''' <summary>
''' Draws a Gantt chart of one project's activities onto Panel1, reloading everything from the
''' database on each paint of that panel. DrawProject reads the project, its activities and their
''' prerequisite links. MapDeliverables and SetOrder then give each activity a ProjectIndex that
''' places it after its prerequisites, and the rows are shown in that order. Start and end columns
''' hold day offsets from the planned start date: GetEndPos turns a start and a workday count into
''' an end that skips weekends, and repeated passes push each start past its prerequisites' ends. A
''' critical path is traced back from the latest end, and the views, MaxEnd and PlannedStartDate are
''' form fields that the helpers read only after DrawProject has filled them.
''' </summary>
Public Class frmGantt
    Dim DSactivities As DataSet
    Dim DVactivities As DataView
    Dim DSPrereqs As DataSet
    Dim DVPrereqs As DataView
    Dim SmallFont As Font
    ''' <summary>
    ''' Largest end offset in days over all activities; the chart draws one day per 10 pixels, so
    ''' the time axis is MaxEnd * 10 pixels wide.
    ''' </summary>
    Dim MaxEnd As Integer
    Dim PlannedStartDate As Date
    ''' <summary>Set once a load has shown its message, as DrawProject runs again on the repaint after it.</summary>
    Dim Told As Boolean

    Private Sub frmGantt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' One 12-pixel font serves both for measuring activity names and for drawing names and
        ' date labels.
        SmallFont = New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)
        MaxEnd = 0

    End Sub
    Private Sub DrawProject(ByVal grf As Graphics)
        Dim NVActivities As Integer
        Dim ActivityHeight As Integer = 26
        Dim FoundActivityWithHigherStart As Boolean
        Dim i As Integer
        Dim FilterString As String
        Dim j As Integer
        Dim StartPos As Integer
        Dim strSQL As String
        Dim DSproject As DataSet
        Dim ActivityCode As String
        Dim TextIndent As Integer
        Dim TextWidth As SizeF
        Dim Maxwidth As Integer
        Dim ProjectNumber As Integer
        Dim ActivityName As String
        Dim EndPos As Integer
        Dim CriticalPathEndPos As Integer
        Dim CriticalPathStartPos As Integer
        Dim k As Integer
        Dim y As Integer
        Dim Day As Date
        Dim StartX As Integer
        Dim BarWidth As Integer
        Dim StartY As Integer
        Dim startDateStarts As Integer
        Try
            ' Val returns 0 for an empty or non-numeric box, so an empty box looks up project 0.
            ProjectNumber = Val(TextBox1.Text)
            strSQL = "Select ProjectName, PlannedStartDate From Projects where (ProjectNumber = " & ProjectNumber.ToString & ");"
            DSproject = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, strSQL)
            If DSproject.Tables(0).Rows.Count < 1 Then
                lblProjectName.Text = ""
                TellOnce("Project not found")
                Exit Sub
            End If
            ' A missing planned start date falls back to today.
            If IsDBNull(DSproject.Tables(0).Rows(0).Item("PlannedStartDate")) Then
                PlannedStartDate = Today
            Else
                PlannedStartDate = DSproject.Tables(0).Rows(0).Item("PlannedStartDate")
            End If
            lblProjectName.Text = DSproject.Tables(0).Rows(0).Item("ProjectName")
            ' Offsets count from PlannedStartDate, so a weekend start moves the default first
            ' start to the following Monday: Saturday plus 2 days, Sunday plus 1.
            If PlannedStartDate.DayOfWeek = DayOfWeek.Saturday Then
                startDateStarts = 2
            ElseIf PlannedStartDate.DayOfWeek = DayOfWeek.Sunday Then
                startDateStarts = 1
            Else
                startDateStarts = 0
            End If

            DSactivities = New DataSet
            ' The constant columns give each row working fields: ProjectIndex for display order,
            ' StartPos seeded with the weekend offset above, EndPos and IsCritical, all filled in
            ' below.
            strSQL = "SELECT ProjectActivities.ActivityCode, ActivityNames.ActivityName, ProjectActivities.Workdays, 0 as ProjectIndex, " & startDateStarts.ToString & " as StartPos, 0 as EndPos, 'False' as IsCritical"
            strSQL = strSQL & " FROM ActivityNames INNER JOIN ProjectActivities ON ActivityNames.ActivityCode = ProjectActivities.ActivityCode"
            strSQL = strSQL & " WHERE (((ProjectActivities.ProjectNumber)=" & ProjectNumber.ToString & "));"
            DSactivities = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, strSQL)
            If DSactivities.Tables(0).Rows.Count < 1 Then
                TellOnce("Project has no activities")
                Exit Sub
            End If
            DVactivities = New DataView(DSactivities.Tables(0), "", "ActivityCode", DataViewRowState.CurrentRows)
            DSPrereqs = New DataSet
            ' Each row links an activity to one prerequisite activity named in MilestoneCode;
            ' FromActivity and EndPos are placeholders filled by MapDeliverables and after
            ' scheduling.
            strSQL = "SELECT ProjectActivities.ProjectNumber, ProjectActivities.ActivityCode, ActivityPrerequisites.MilestoneCode, '' AS FromActivity, 0 AS EndPos"
            strSQL = strSQL & " FROM ProjectActivities INNER JOIN ActivityPrerequisites ON ProjectActivities.ActivityCode = ActivityPrerequisites.ActivityCode"
            strSQL = strSQL & " WHERE (((ProjectActivities.ProjectNumber)=" & ProjectNumber.ToString & "));"
            DSPrereqs = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, strSQL)
            DVPrereqs = New DataView(DSPrereqs.Tables(0), "", "MilestoneCode", DataViewRowState.CurrentRows)
            ' Re-sorts DVactivities by ProjectIndex, so every index i from here on, including the
            ' drawn row order, follows prerequisite order.
            MapDeliverables()

            NVActivities = DVactivities.Count

            Maxwidth = 0
            For i = 0 To DVactivities.Count - 1
                ActivityName = DVactivities(i).Item("ActivityName")
                ' find width of the longest activity name
                TextWidth = grf.MeasureString(ActivityName, SmallFont)
                If TextWidth.Width > Maxwidth Then Maxwidth = TextWidth.Width
            Next
            ' Widest name plus 20 pixels is the x where day 0 of the time axis starts; a widest
            ' name of 120 pixels puts day 0 at x 140.
            TextIndent = Maxwidth + 20
            ' push back date
            FoundActivityWithHigherStart = True
            While FoundActivityWithHigherStart
                FoundActivityWithHigherStart = False
                MaxEnd = 0
                For i = 0 To DVactivities.Count - 1
                    FilterString = "ActivityCode = '" & DVactivities(i).Item("ActivityCode") & "'"
                    DVPrereqs.RowFilter = FilterString
                    For j = 0 To DVPrereqs.Count - 1
                        ' GetEndPos also stores the prerequisite's end in that activity's row.
                        StartPos = GetEndPos(DVPrereqs(j).Item("MilestoneCode"))
                        If StartPos > DVactivities(i).Item("StartPos") Then
                            DVactivities(i).Item("StartPos") = StartPos
                            FoundActivityWithHigherStart = True
                        End If
                    Next
                Next
            End While
            ' here the StartPos is properly set for all activities 
            For i = 0 To DVactivities.Count - 1
                ' With every start final, ends are recomputed from them and MaxEnd keeps the
                ' largest.
                DVactivities(i).Item("EndPos") = GetEndPos(DVactivities(i).Item("ActivityCode"))
                If DVactivities(i).Item("EndPos") > MaxEnd Then MaxEnd = DVactivities(i).Item("EndPos")
            Next
            ' The filter is cleared so every prerequisite row gets the end of its milestone
            ' activity, which the critical-path filter below matches against.
            DVPrereqs.RowFilter = ""
            For i = 0 To DVPrereqs.Count - 1
                DVPrereqs(i).Item("EndPos") = GetEndPos(DVPrereqs(i).Item("MilestoneCode"))
            Next

            ' ---> We do have the last end date in Maxend
            ' find the critical path here
            ActivityCode = ""
            ' DVactivities is ordered by ProjectIndex, so scanning backward picks the last
            ' activity in that order that finishes at MaxEnd; its start is where the path
            ' continues.
            For i = DVactivities.Count - 1 To 0 Step -1
                If DVactivities(i).Item("EndPos") >= MaxEnd Then
                    ActivityCode = DVactivities(i).Item("ActivityCode")
                    CriticalPathEndPos = DVactivities(i).Item("StartPos")
                    DVactivities(i).Item("IsCritical") = True
                    Exit For
                End If
            Next
            ' Each step follows the first prerequisite whose end equals the current activity's
            ' start exactly, that is one with no slack, marks it critical through GetStartPos and
            ' moves on to its start; the walk ends when none ends exactly there, or after 101
            ' steps.
            i = 0
            Do While ActivityCode <> ""
                FilterString = "(ActivityCode='" & ActivityCode & "') AND (EndPos = " & CriticalPathEndPos.ToString & ")"
                DVPrereqs.RowFilter = FilterString
                If DVPrereqs.Count > 0 Then
                    ActivityCode = DVPrereqs(0).Item("MilestoneCode")
                    CriticalPathEndPos = GetStartPos(ActivityCode, True)
                Else
                    ActivityCode = ""
                End If
                i = i + 1
                If i > 100 Then
                    Exit Do
                End If
            Loop

            ' that's done
            For i = 0 To DVactivities.Count - 1
                ' Rows alternate colours; each row is 26 pixels tall from y 16 and spans the name
                ' column plus 10 pixels per day.
                If i Mod 2 > 0 Then
                    grf.FillRectangle(Brushes.AliceBlue, 1, i * ActivityHeight + 16, TextIndent + MaxEnd * 10, ActivityHeight)
                Else
                    grf.FillRectangle(Brushes.LemonChiffon, 1, i * ActivityHeight + 16, TextIndent + MaxEnd * 10, ActivityHeight)
                End If
                grf.DrawString(DVactivities(i).Item("ActivityName"), SmallFont, Brushes.Black, 10, i * ActivityHeight + 20)
            Next

            ' After the For loop above, i equals the activity count, so this axis line runs from y
            ' 20 to the bottom of the last row.
            grf.DrawLine(Pens.Black, TextIndent, 20, TextIndent, i * ActivityHeight + 20)
            ' then draw the final bottom line
            grf.DrawLine(Pens.Black, TextIndent, DVactivities.Count * ActivityHeight + 20, TextIndent + MaxEnd * 10, DVactivities.Count * ActivityHeight + 20)
            ' insert Dates
            For i = 0 To MaxEnd
                ' Over offsets 0 to MaxEnd, each Monday gets a tick and a date label under the
                ' rows, and each Saturday and Sunday a yellow column 10 pixels wide across all
                ' rows.
                Day = DateAdd(DateInterval.Day, i, PlannedStartDate)
                If Day.DayOfWeek = DayOfWeek.Monday Then
                    grf.DrawLine(Pens.Black, TextIndent + 10 * i, DVactivities.Count * ActivityHeight + 10, TextIndent + 10 * i, DVactivities.Count * ActivityHeight + 30)
                    grf.DrawString(Day.ToShortDateString, SmallFont, Brushes.Black, TextIndent + 10 * i - 1, DVactivities.Count * ActivityHeight + 30)
                ElseIf Day.DayOfWeek = DayOfWeek.Saturday Or Day.DayOfWeek = DayOfWeek.Sunday Then
                    grf.FillRectangle(Brushes.Yellow, TextIndent + 10 * i, 20, 10, DVactivities.Count * ActivityHeight)
                End If
            Next
            For i = 0 To DVactivities.Count - 1
                ' With TextIndent 140, StartPos 3 and EndPos 8, the bar starts at x 170 and is 50
                ' pixels wide; red marks the critical path, blue an activity with a successor
                ' starting no later than it ends, green the rest.
                StartX = TextIndent + DVactivities(i).Item("StartPos") * 10
                BarWidth = (DVactivities(i).Item("EndPos") - DVactivities(i).Item("StartPos")) * 10
                StartY = i * ActivityHeight + 20
                If DVactivities(i).Item("IsCritical") Then
                    grf.FillRectangle(Brushes.Red, StartX, StartY, BarWidth, 18)
                ElseIf HasNextAction(DVactivities(i).Item("ActivityCode")) Then
                    grf.FillRectangle(Brushes.Blue, StartX, StartY, BarWidth, 18)
                Else
                    grf.FillRectangle(Brushes.Green, StartX, StartY, BarWidth, 18)
                End If
            Next
            ' The end label shows PlannedStartDate plus MaxEnd calendar days, placed at the right
            ' end of the axis below the date labels.
            Day = DateAdd(DateInterval.Day, MaxEnd, PlannedStartDate)
            lblEnd.Text = Day.ToShortDateString
            lblEnd.Left = TextIndent + MaxEnd * 10
            lblEnd.Top = NVActivities * ActivityHeight + 50
        Catch ex As Exception
            ' Any failure in loading or drawing ends this paint, and TellOnce keeps the repaints
            ' that follow from showing the same message again.
            TellOnce(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Filters the prerequisite view to rows naming this activity as milestone, that is its
    ''' successors, and returns True when any successor starts no later than this activity ends;
    ''' DVPrereqs is left filtered that way, and a successor code not found reads as start 0.
    ''' </summary>
    Private Function HasNextAction(ByVal ActivityCode As String) As Boolean
        Dim FoundNextAction As Boolean = False
        Dim EndPos As Integer
        Dim FilterText As String
        Dim i As Integer
        Dim StartPos As Integer
        EndPos = GetEndPos(ActivityCode)
        FilterText = "MilestoneCode = '" & ActivityCode & "'"
        DVPrereqs.RowFilter = FilterText
        For i = 0 To DVPrereqs.Count - 1
            StartPos = GetStartPos(DVPrereqs(i).Item("ActivityCode"), False)
            If Not StartPos > EndPos Then
                FoundNextAction = True
            End If
        Next
        Return FoundNextAction
    End Function
    ''' <summary>
    ''' Linear search by code that returns 0 when the code is absent; with MustSetCritical it also
    ''' marks the found row, which is how the critical-path walk flags each prerequisite it follows.
    ''' </summary>
    Private Function GetStartPos(ByVal ActivityCode As String, ByVal MustSetCritical As Boolean) As Integer
        Dim StartPos As Integer
        Dim i As Integer


        StartPos = 0
        For i = 0 To DVactivities.Count - 1
            If DVactivities(i).Item("ActivityCode") = ActivityCode Then
                StartPos = DVactivities(i).Item("StartPos")
                If MustSetCritical Then DVactivities(i).Item("IsCritical") = True
                Exit For
            End If
        Next
        Return StartPos
    End Function
    ''' <summary>
    ''' Walks forward from the activity's start one calendar day at a time until Workdays weekdays
    ''' have been passed, and the end is the start plus every calendar day walked, also stored in
    ''' the row. Starting on a Friday at offset 4 with 2 workdays, Saturday and Sunday are skipped
    ''' and Monday and Tuesday counted, so CompleteDays is 4 and EndPos 8. Zero workdays give an end
    ''' equal to the start, and an unknown code returns 0.
    ''' </summary>
    Private Function GetEndPos(ByVal ActivityCode As String) As Integer
        Dim EndPos As Integer
        Dim i As Integer
        Dim j As Integer
        Dim TestDate As Date
        Dim CompleteDays As Integer
        EndPos = 0
        For i = 0 To DVactivities.Count - 1
            If DVactivities(i).Item("ActivityCode") = ActivityCode Then
                TestDate = DateAdd(DateInterval.Day, DVactivities(i).Item("StartPos"), PlannedStartDate)
                CompleteDays = 0
                j = 0
                While j < DVactivities(i).Item("Workdays")
                    CompleteDays += 1
                    TestDate = DateAdd(DateInterval.Day, 1, TestDate)
                    ' With the default Sunday-first numbering Weekday gives 1 for Sunday and 7 for
                    ' Saturday, so only Monday to Friday count.
                    If Weekday(TestDate) > vbSunday And Weekday(TestDate) < vbSaturday Then
                        j += 1
                    End If
                End While

                EndPos = DVactivities(i).Item("StartPos") + CompleteDays
                DVactivities(i).Item("EndPos") = EndPos
                Exit For
            End If
        Next
        Return EndPos
    End Function

    ''' <summary>
    ''' For each activity, marks the prerequisite rows naming it as milestone and places each
    ''' dependent after it with SetOrder. DVactivities stays sorted by ActivityCode while
    ''' ProjectIndex changes, so index i keeps pointing at the same row during the loops; only
    ''' afterwards is it re-sorted by ProjectIndex.
    ''' </summary>
    Private Sub MapDeliverables()
        Dim CurrentActivity As String
        Dim i As Integer
        Dim j As Integer
        DVactivities.Sort = "ActivityCode"
        DVPrereqs.Sort = "MilestoneCode"
        DVPrereqs.RowFilter = ""
        For i = 0 To DVactivities.Count - 1
            CurrentActivity = DVactivities(i).Item("ActivityCode")
            For j = 0 To DVPrereqs.Count - 1
                If DVPrereqs(j).Item("MilestoneCode") = CurrentActivity Then
                    DVPrereqs(j).Item("FromActivity") = DVactivities(i).Item("ActivityCode")
                    SetOrder(DVactivities(i).Item("ActivityCode"), DVPrereqs(j).Item("ActivityCode"))
                End If
            Next
        Next
        DSactivities.AcceptChanges()
        DSPrereqs.AcceptChanges()

        DVactivities.Sort = "ProjectIndex"
        ' Leaves only prerequisite rows whose milestone is not an activity of this project;
        ' DrawProject replaces this filter before it reads the view.
        DVPrereqs.RowFilter = "FromActivity = ''"
    End Sub
    ''' <summary>
    ''' Places ToActivity right after FromActivity and shifts everything ordered after FromActivity
    ''' down one. Example: From at 0, To at 0 and another at 1 give To 1 and the other 2. A
    ''' ToActivity already ordered after FromActivity stays where it is.
    ''' </summary>
    Private Sub SetOrder(ByVal FromActivity As String, ByVal ToActivity As String)
        Dim locIndex As Integer = 0
        Dim i As Integer

        ' locIndex stays 0 when FromActivity is not found.
        For i = 0 To DVactivities.Count - 1
            If DVactivities(i).Item("ActivityCode") = FromActivity Then
                locIndex = DVactivities(i).Item("ProjectIndex")
                Exit For
            End If
        Next
        ' moving it up would put it before a prerequisite placed earlier
        For i = 0 To DVactivities.Count - 1
            If DVactivities(i).Item("ActivityCode") = ToActivity AndAlso DVactivities(i).Item("ProjectIndex") > locIndex Then Exit Sub
        Next
        For i = 0 To DVactivities.Count - 1
            If DVactivities(i).Item("ActivityCode") = ToActivity Then
                DVactivities(i).Item("ProjectIndex") = locIndex + 1
            ElseIf DVactivities(i).Item("ProjectIndex") > locIndex Then
                DVactivities(i).Item("ProjectIndex") += 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Each repaint reruns the queries, scheduling and drawing from scratch.
    ''' </summary>
    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        DrawProject(e.Graphics)
    End Sub

    ''' <summary>
    ''' Only invalidates; loading happens in the next paint, using the text box value, and its
    ''' message is shown once.
    ''' </summary>
    Private Sub cmdLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoad.Click
        Told = False
        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Shows a message box only for the first call since Told was last cleared, which includes the
    ''' first paint after the form opens as Told starts False; later calls stay silent.
    ''' </summary>
    Private Sub TellOnce(ByVal Message As String)
        If Told Then Exit Sub
        Told = True
        MsgBox(Message)
    End Sub

End Class
