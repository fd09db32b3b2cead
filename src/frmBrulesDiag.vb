''' <summary>
''' Shows each job type as a movable label on Panel1 and draws the rules between job types as blue
''' arrows. The load fetches JobTypes through gXMLdbservice and sorts it by name into DV, upgrades
''' tables that lack position columns, then places one label per row. Label i always stands for DV
''' row i, an order that GetBoxNo, DrawRules and the save all depend on. Dragging a label onto the
''' panel moves it and repaints, so DrawRules reloads the rules and redraws the arrows. The save
''' copies label positions into DV and sends the dataset back.
''' </summary>
Public Class frmBrulesDiag
    Dim TaskBoxes As lblBoxList
    Dim JobTypeDS As DataSet
    Dim DV As DataView
    Dim JobTypesFileName As String
    Dim Font1 As New Font("Verdana", 6, FontStyle.Regular)
    Dim Font2 As New Font("Verdana", 8, FontStyle.Regular)
    Dim Font3 As New Font("Arial Narrow", 8, FontStyle.Bold)
    Dim Font4 As New Font("Verdana", 12, FontStyle.Bold)
    Dim Font5 As New Font("Veranda", 16, FontStyle.Bold)

    Private Sub frmBrulesDiag_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim sSql As String
            ' Labels are added only by LoadTaskNames, after DV exists, so box indexes follow DV's
            ' sorted order.
            TaskBoxes = New lblBoxList(Panel1)
            JobTypeDS = New DataSet("Jobcardnames")
            sSql = "Select * from JobTypes;"
            JobTypeDS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sSql)
            ' The view is sorted by JobType with no filter, so a box number is the job type's
            ' alphabetical position rather than its row position in the table.
            DV = New DataView(JobTypeDS.Tables("JobTypes"), "", "JobType", DataViewRowState.CurrentRows)

            Call FixJobCardNames()
            Call LoadTaskNames()

        Catch ex As Exception
            ' Any failure, including in the upgrade, ends up here, and the form stays open with
            ' whatever labels were added before the error.
            MsgBox(ex.Message & vbCrLf & "Please close this form and re-open it for default positions.")
        End Try
    End Sub
    ''' <summary>
    ''' Tables with fewer than 4 columns have no Xpos or Ypos. Each row is copied into the typed
    ''' Jobcardnames table at position (1,1), which is under 10, so LoadTaskNames then places these
    ''' rows on the default grid.
    ''' </summary>
    Private Sub FixJobCardNames()
        Dim Jcn As New galnenia.Jobcardnames
        Dim jcRow As galnenia.Jobcardnames.JobTypesRow
        Dim i As Integer

        'Upgrade data file to new format if necessary
        If JobTypeDS.Tables("JobTypes").Columns.Count < 4 Then
            For i = 0 To DV.Count - 1
                jcRow = Jcn.JobTypes.NewJobTypesRow
                With jcRow
                    .JobType = DV(i)("JobType")
                    .IsFieldTask = DV(i)("IsFieldTask")
                    .DefaultDelay = DV(i)("DefaultDelay")
                    .Xpos = 1
                    .Ypos = 1
                End With
                Jcn.JobTypes.Rows.Add(jcRow)
            Next
            ' The file is written and then read straight back, so that DV is rebuilt over a table
            ' that has the position columns.
            Jcn.WriteXml(JobTypesFileName)
            DV.Dispose()
            JobTypeDS.Dispose()
            JobTypeDS.ReadXml(JobTypesFileName)
            DV = New DataView(JobTypeDS.Tables("JobTypes"), "", "JobType", DataViewRowState.CurrentRows)
        End If
    End Sub
    ''' <summary>
    ''' A saved position is used only when both coordinates are at least 10. Otherwise the label
    ''' goes on a grid of three columns, 150 apart from x=20 and 100 apart from y=50. Row 4, for
    ''' example, gives x1=1 and x2=1, so it lands at (170,150).
    ''' </summary>
    Private Sub LoadTaskNames()
        Dim ipadx As Integer = 20
        Dim ipady As Integer = 50
        Dim x, x1, x2, y1 As Integer
        Dim y As Integer
        For y = 0 To DV.Count - 1
            ' Job types saved by the templates screen have no position (Null), read as 0.
            x = Val(DV(y)("Xpos").ToString)
            y1 = Val(DV(y)("Ypos").ToString)
            If (x < 10 Or y1 < 10) Then
                x1 = Fix(y / 3)
                x2 = (y Mod 3)
                x = 20 + (x2 * 150)
                y1 = 50 + (x1 * 100)
            End If
            TaskBoxes.AddNewLabel(DV(y)("JobType"), x, y1, y.ToString)
        Next
    End Sub
    ''' <summary>
    ''' Each rule runs from the middle of the source label's right edge to the middle of the target
    ''' label's left edge. Its text is drawn at (mx,my), and its rule number at a third of the way
    ''' along the first segment.
    ''' </summary>
    Private Sub DrawRules(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim x1, y1 As Integer, x2, y2 As Integer
        Dim mx, my As Integer
        Dim txt As String
        Dim i, j As Integer
        Dim rsRule As New DataView
        Dim sSql As String
        Dim DelayDays As Integer
        Dim RuleCount As Integer
        Try
            If DV.Count < 1 Then Exit Sub
            ' Rules are read again on every paint, so each Invalidate reloads them. Brules holds
            ' only IDs: the job type names and the header come from the rules list's query.
            sSql = frmBrules.RulesSQL & " ORDER BY JobTypes.JobType, Brules.RuleNo;"

            ' Rules are drawn only when OpenRSreadOnly returns True. Otherwise the panel shows
            ' labels with no arrows.
            If OpenRSreadOnly(rsRule, sSql) Then
                For RuleCount = 0 To rsRule.Count - 1
                    i = GetBoxNo(rsRule(RuleCount)("FromJobType"))
                    j = GetBoxNo(rsRule(RuleCount)("ToJobType"))
                    txt = rsRule(RuleCount)("InfoHeader") + " " + rsRule(RuleCount)("Method") + " " + rsRule(RuleCount)("InfoValue")
                    DelayDays = rsRule(RuleCount)("DelayDays")
                    ' A rule is skipped without any message when either job type name matches no
                    ' label.
                    If (i >= 0 And j >= 0) Then
                        'display line and arrow
                        x1 = TaskBoxes(i).Left + TaskBoxes(i).Width
                        y1 = TaskBoxes(i).Top + (TaskBoxes(i).Height / 2)
                        x2 = TaskBoxes(j).Left
                        y2 = TaskBoxes(j).Top + (TaskBoxes(j).Height / 2)
                        ' When the target starts to the right of the source, the line is drawn
                        ' straight. For example, (120,60) to (170,160) puts the text at (130,80)
                        ' and the rule number at (137,93) after rounding. Otherwise the line
                        ' detours 40 pixels below the target's centre (or above it when the target
                        ' is higher) and enters from 20 pixels to its left.
                        If x2 > x1 Then
                            e.Graphics.DrawLine(Pens.Blue, x1, y1, x2, y2)
                            DrawArrow(e.Graphics, x1, y1, x2, y2)
                            mx = (4 * x1 + x2) / 5
                            my = (4 * y1 + y2) / 5
                            'set rule co-ords
                            x2 = (2 * x1 + x2) / 3
                            y2 = (2 * y1 + y2) / 3
                        ElseIf y2 >= y1 Then
                            e.Graphics.DrawLine(Pens.Blue, x1, y1, x1 + 20, y2 + 40)
                            e.Graphics.DrawLine(Pens.Blue, x1 + 20, y2 + 40, x2 - 20, y2 + 40)
                            e.Graphics.DrawLine(Pens.Blue, x2 - 20, y2 + 40, x2, y2)
                            DrawArrow(e.Graphics, x2 - 20, y2 + 40, x2, y2)
                            mx = x1 + 20
                            my = y2 + 40
                            'set rule co-ords
                            x2 = ((x1 + 20) + (2 * x1)) / 3
                            y2 = (y2 + 40 + (2 * y1)) / 3
                        Else
                            e.Graphics.DrawLine(Pens.Blue, x1, y1, x1 + 20, y2 - 40)
                            e.Graphics.DrawLine(Pens.Blue, x1 + 20, y2 - 40, x2 - 20, y2 - 40)
                            e.Graphics.DrawLine(Pens.Blue, x2 - 20, y2 - 40, x2, y2)
                            DrawArrow(e.Graphics, x2 - 20, y2 - 40, x2, y2)
                            mx = x1 + 20
                            my = y2 - 40
                            'set rule co-ords
                            x2 = ((x1 + 20) + (2 * x1)) / 3
                            y2 = ((y2 - 40) + (2 * y1)) / 3

                        End If
                        'draw the info loading
                        e.Graphics.DrawString(txt, Font2, Brushes.Black, mx, my)
                        If DelayDays > 0 Then
                            txt = DelayDays.ToString + " days"
                            e.Graphics.DrawString(txt, Font2, Brushes.Black, mx, my + 10)
                        End If

                        'Draw the rule No only
                        txt = rsRule(RuleCount)("RuleNo").ToString
                        e.Graphics.DrawString(txt, Font2, Brushes.Blue, x2, y2)

                    End If
                Next
            End If
            lblMsg.Text = "..."
        Catch ex As Exception
            ' Any error while querying or drawing shows up in lblMsg, and the rest of that paint
            ' is skipped.
            lblMsg.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Draws two 7-pixel-wide head strokes ending at (X2,Y2). Vertical and horizontal lines are
    ''' handled apart because Atan would divide by zero. Atan only returns angles between -90° and
    ''' 90°, so the sign of X2-X1 picks which way to step back 16 pixels. For example, (0,0) to
    ''' (30,40) gives sin 0.8 and cos 0.6, a base point of (20.4,27.2), and strokes from (15,31) and
    ''' (26,23).
    ''' </summary>
    Private Sub DrawArrow(ByVal g As Graphics, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        Dim arrowX1 As Integer
        Dim arrowY1 As Integer
        Dim arrowX2 As Integer
        Dim arrowY2 As Integer
        Dim xCoord As Double
        Dim yCoord As Double
        Dim Laenge As Double
        Dim Alpha As Double
        Dim Sin As Double
        Dim Cos As Double


        If X1 = X2 Then
            arrowX1 = X1 - 10
            arrowX2 = X1 + 10
            If Y2 > Y1 Then
                arrowY1 = Y2 - 15
            Else
                arrowY1 = Y2 + 15
            End If
            arrowY2 = arrowY1
        ElseIf Y1 = Y2 Then
            arrowY1 = Y1 - 10
            arrowY2 = Y1 + 10
            If X2 > X1 Then
                arrowX1 = X2 - 15
            Else
                arrowX1 = X2 + 15
            End If
            arrowX2 = arrowX1
        Else
            'Get angle and height of pin
            Alpha = Math.Atan((Y2 - Y1) / (X2 - X1))
            Sin = Math.Sin(Alpha) * 16
            Cos = Math.Cos(Alpha) * 16

            'Proceed for arrow angle
            If X2 > X1 Then
                xCoord = X2 - Cos
                yCoord = Y2 - Sin
            Else
                xCoord = X2 + Cos
                yCoord = Y2 + Sin
            End If

            arrowX1 = xCoord - (Math.Sin(Alpha) * 7)
            arrowX2 = xCoord + (Math.Sin(Alpha) * 7)
            arrowY1 = yCoord + (Math.Cos(Alpha) * 7)
            arrowY2 = yCoord - (Math.Cos(Alpha) * 7)

        End If
        g.DrawLine(Pens.Blue, arrowX1, arrowY1, X2, Y2)  ' Left line
        g.DrawLine(Pens.Blue, arrowX2, arrowY2, X2, Y2)  ' Right line
    End Sub
    ''' <summary>
    ''' Compares names case-insensitively and returns the first matching DV index, which is also the
    ''' label index, or -1 when no name matches.
    ''' </summary>
    Private Function GetBoxNo(ByVal TaskName As String) As Integer
        Dim i As Integer
        GetBoxNo = -1
        For i = 0 To DV.Count - 1
            If UCase(DV(i)("JobType")) = UCase(TaskName) Then
                GetBoxNo = i
                Exit For
            End If
        Next

    End Function
    ''' <summary>
    ''' The drag text is "TaskBox|" followed by the label's tag. Panel1_DragDrop reads the index
    ''' from character 9 onward, right after that 8-character prefix.
    ''' </summary>
    Sub TaskBoxMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Try
            Dim BoxNo As Integer
            Dim txt As String
            BoxNo = Val(sender.tag)
            txt = "TaskBox|" + sender.tag
            TaskBoxes(BoxNo).DoDragDrop(txt, DragDropEffects.Copy)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Any text payload is accepted, not only label drags.
    ''' </summary>
    Sub TaskBoxDragEnter(ByVal sender As Object, ByVal e As DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    Sub TaskBoxDragDrop(ByVal sender As Object, ByVal e As DragEventArgs)
        Try
            Dim BoxNo As Integer
            Dim mStr As String
            BoxNo = Val(sender.tag)
            mStr = CStr(e.Data.GetData(DataFormats.Text))
            If mStr.Contains("|") Then
                ' Mid keeps the text up to and including the first pipe, so "TaskBox|3" becomes
                ' "TaskBox|".
                Dim x As Integer = InStr(1, mStr, "|")
                mStr = Mid(mStr, 1, x)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolSave.Click
        Dim i As Integer
        Try
            ' Positions are written back by index, which relies on box order matching DV order.
            ' They are saved in JobTypes, where the load reads them.
            For i = 0 To DV.Count - 1
                DV(i)("Xpos") = TaskBoxes(i).Left
                DV(i)("Ypos") = TaskBoxes(i).Top
            Next
            gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, "Select * from JobTypes;", JobTypeDS)
            ' Rows are marked unchanged only after UpdateData returns without error. A failed save
            ' leaves them pending for the next attempt.
            JobTypeDS.AcceptChanges()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Panel1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel1.DragDrop
        Try
            Dim mStr As String
            mStr = e.Data.GetData(DataFormats.Text)
            If mStr.StartsWith("TaskBox") Then
                ' For "TaskBox|5", Mid from character 9 gives "5" and so box 5. Any other text
                ' dropped here only causes a repaint.
                Dim j As Integer = CInt(Val(Mid(mStr, 9)))
                ' e.X and e.Y are screen coordinates; the box goes to the drop point in the panel.
                TaskBoxes(j).Location = Panel1.PointToClient(New Point(e.X, e.Y))
            End If
            ' The repaint runs DrawRules again, so the arrows follow the moved label.
            Panel1.Invalidate()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Panel1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel1.DragEnter
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' Every repaint of the panel, including those caused by resizing or uncovering it, queries
        ' the rules again.
        DrawRules(e)
    End Sub

End Class
