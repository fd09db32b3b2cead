Public Class frmJobFlow
    Private JobType As String = ""
    Private ds As DataSet
    Private RS As DataView
    Private TemplateDS As DataSet
    Private Tdv As DataView
    Private PageBoxes As JobPageList
    Private RulesFileName As String
    Private TemplatesFilename As String
    ''' <summary>
    ''' Per-page counters of rule arrows leaving (FromCount) and entering (ToCount) each page box.
    ''' They are indexed by page number, reset on every paint and used to stack arrows 16 pixels
    ''' apart on a box's edge.
    ''' </summary>
    Private FromCount() As Integer
    Private ToCount() As Integer
    Private Font1 As New Font("Verdana", 6, FontStyle.Regular)
    Private Font2 As New Font("Verdana", 8, FontStyle.Regular)
    Private Font3 As New Font("Arial Narrow", 8, FontStyle.Bold)
    Private Font4 As New Font("Verdana", 12, FontStyle.Bold)
    Private Font5 As New Font("Veranda", 16, FontStyle.Bold)

    Private Sub frmJobFlow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Page labels are indexed by page number. ShowJobType relies on this when it adds them
            ' in order 0 to MaxPage.
            PageBoxes = New JobPageList(Panel1)

            Dim strSQL As String = "Select * From JobTemplates;"
            ' Two queries fill TemplateDS and ds. Tdv and RS are then views over the TemplateLine
            ' and Jobrule tables, sorted by PageNo and ToPage, with no filter until ShowJobType
            ' sets one.
            TemplateDS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, strSQL)

            strSQL = "Select * From Pagerules;"
            ds = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, strSQL)

            Tdv = New DataView(TemplateDS.Tables("TemplateLine"), "", "PageNo", DataViewRowState.CurrentRows)
            ' The counters hold one element until ShowJobType resizes them. A paint that meets a
            ' page number above 0 before then throws, and showRules shows the message in lblMsg.
            ReDim FromCount(0)
            ReDim ToCount(0)
            RS = New DataView(ds.Tables("Jobrule"), "", "ToPage", DataViewRowState.CurrentRows)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub frmJobFlow_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' The fonts belong to this form alone.
        Font1.Dispose() : Font2.Dispose() : Font3.Dispose() : Font4.Dispose() : Font5.Dispose()
    End Sub
    Private Sub showRules(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim FromPage As Integer
        Dim i As Integer
        Dim ax As Integer
        Dim ay As Integer
        Dim x As Integer
        Dim y As Integer
        Dim st As String
        Dim ToPage As Integer
        Dim X1 As Integer
        Dim X2 As Integer
        Dim Y1 As Integer
        Dim Y2 As Integer
        Try
            ' Counts are cleared on each paint, so repeated repaints do not push the arrows
            ' further down.
            For i = 0 To UBound(FromCount)
                FromCount(i) = 0
                ToCount(i) = 0
            Next
            For i = 0 To RS.Count - 1
                FromPage = RS.Item(i)("FromPage")
                ToPage = RS.Item(i)("ToPage")
                st = RS.Item(i)("InfoHeader") + " " + RS.Item(i)("Method") + " '" + RS.Item(i)("InfoValue") + "'"
                ' Rules with a negative page number are counted nowhere and draw nothing.
                If FromPage >= 0 And ToPage >= 0 Then
                    FromCount(FromPage) += 1
                    ToCount(ToPage) += 1
                    ' Each arrow runs from the right edge of the source box to the left edge of
                    ' the target box. The nth arrow on a box sits n*16 pixels below its top, so
                    ' the third rule leaving page 2 starts 48 pixels down.
                    X1 = PageBoxes.Item(FromPage).Left + PageBoxes.Item(FromPage).Width
                    Y1 = PageBoxes.Item(FromPage).Top + (FromCount(FromPage) * 16)
                    X2 = PageBoxes.Item(ToPage).Left
                    Y2 = PageBoxes.Item(ToPage).Top + (ToCount(ToPage) * 16)
                    ' A target to the right gets a straight line. Its caption is placed one fifth
                    ' of the way from the source: with X1=100 and X2=200, x=(200+400)/5=120.
                    If X2 > X1 Then
                        e.Graphics.DrawLine(System.Drawing.Pens.Blue, X1, Y1, X2, Y2)
                        DrawArrow(e.Graphics, X1, Y1, X2, Y2)
                        x = (X2 + (4 * X1)) / 5
                        y = (Y2 + (4 * Y1)) / 5
                        ' Find aim point for arrowhead
                        ax = (X2 + (2 * X1)) / 3
                        ay = (Y2 + (2 * Y1)) / 3
                    Else
                        ' A target at or left of the source is reached by a three-segment detour.
                        ' It goes 20 pixels right of the source, runs level 40 pixels below (or
                        ' above) the target point, then enters the target from 20 pixels to its
                        ' left. Only the last segment gets an arrowhead.
                        If Y2 >= Y1 Then
                            e.Graphics.DrawLine(System.Drawing.Pens.Blue, X1, Y1, X1 + 20, Y2 + 40)
                            e.Graphics.DrawLine(System.Drawing.Pens.Blue, X1 + 20, Y2 + 40, X2 - 20, Y2 + 40)
                            e.Graphics.DrawLine(System.Drawing.Pens.Blue, X2 - 20, Y2 + 40, X2, Y2)
                            DrawArrow(e.Graphics, X2 - 20, Y2 + 40, X2, Y2)
                            ' The caption sits at the first bend of the detour.
                            x = (X1 + 20)
                            y = (Y2 + 40)
                            ' Find aim point for arrowhead
                            ax = (X1 + 20 + (2 * X1)) / 3
                            ay = (Y2 + 40 + (2 * Y1)) / 3
                        Else
                            e.Graphics.DrawLine(System.Drawing.Pens.Blue, X1, Y1, X1 + 20, Y2 - 40)
                            e.Graphics.DrawLine(System.Drawing.Pens.Blue, X1 + 20, Y2 - 40, X2 - 20, Y2 - 40)
                            e.Graphics.DrawLine(System.Drawing.Pens.Blue, X2 - 20, Y2 - 40, X2, Y2)
                            DrawArrow(e.Graphics, X2 - 20, Y2 - 40, X2, Y2)
                            x = (X1 + 20)
                            y = (Y2 - 40)
                            ' Find aim point for arrowhead
                            ax = (X1 + 20 + (2 * X1)) / 3
                            ay = (Y2 - 40 + (2 * Y1)) / 3
                        End If
                    End If
                    ' The caption reads as header, method and quoted value, e.g. Name equals 'X'.
                    e.Graphics.DrawString(st, Me.Font2, System.Drawing.Brushes.Black, x, y)
                End If
            Next
            ' A successful paint clears any earlier error text.
            lblMsg.Text = "..."
        Catch ex As Exception
            lblMsg.Text = ex.Message
        End Try
    End Sub

    Public Sub ShowJobType(ByVal JobName As String)
        Dim k As Integer
        Dim i As Integer
        Dim MaxPage As Integer
        Dim s As String
        Dim Page As Integer
        Dim j As Integer
        Dim y As Integer
        Dim x As Integer
        Dim st As String
        Dim lbl As Label

        Try
            Me.TopBox.Text = JobName
            JobType = JobName
            ' Single quotes are doubled for the DataView filter expression, so O'Brien becomes
            ' JobType = 'O''Brien'. Both views are filtered the same way.
            st = "JobType = '" & Replace(JobType, "'", "''") & "'"
            RS.RowFilter = st
            Tdv.RowFilter = st
            ' Remove any existing Page Boxes
            Do While PageBoxes.Count > 0
                PageBoxes.Remove()
            Loop

            ' Add a page Label for each page in the template.
            ' Figure out how many pages there are
            Page = 0
            ' The highest page number is taken from both template lines and rule endpoints, so
            ' every page a rule points to gets a box even if it has no template line.
            MaxPage = 0
            For i = 0 To Tdv.Count - 1
                Page = Tdv.Item(i)("PageNo")
                If Page > MaxPage Then MaxPage = Page
            Next
            ' Check PageRules
            For i = 0 To RS.Count - 1
                ' Member Dropoff Page
                Page = RS.Item(i)("FromPage")
                If Page > MaxPage Then MaxPage = Page
                ' Member Pickup Page
                Page = RS.Item(i)("ToPage")
                If Page > MaxPage Then MaxPage = Page
            Next
            ' ReDim gives upper bound MaxPage, so there is one counter per page 0 to MaxPage.
            ReDim FromCount(MaxPage)
            ReDim ToCount(MaxPage)

            ' Add a label for each page
            For i = 0 To MaxPage
                s = "     Page " + i.ToString
                ' Boxes are laid out in columns of three: j is the column and k the row. Page 4
                ' gives j=1 and k=1, so y=170 and x=150, and 190 and 150 are passed to
                ' AddNewLabel.
                j = Fix(i / 3)
                k = i Mod 3
                y = 20 + (k * 150)
                x = 50 + (j * 100)
                lbl = PageBoxes.AddNewLabel(s, 20 + y, x, i.ToString)
                FromCount(i) = 0
                ToCount(i) = 0
            Next
            Page = 0

            ' Populate the labels with job info
            For i = 0 To Tdv.Count - 1
                Page = Tdv.Item(i)("PageNo")
                ' Each template line's header is appended on a new line to its page's label text.
                ' This relies on the label index equalling the page number.
                PageBoxes.Item(Page).Text = PageBoxes.Item(Page).Text + ControlChars.NewLine + Tdv.Item(i)("InfoHeader")
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub DrawArrow(ByVal g As System.Drawing.Graphics, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        Dim x3 As Integer
        Dim x4 As Integer
        Dim y3 As Integer
        Dim y4 As Integer
        Dim xx1 As Double
        Dim yy1 As Double
        Dim alpha As Double
        Dim k1 As Double
        Dim k2 As Double

        ' Vertical and horizontal lines are handled separately. This keeps X2-X1 from being zero
        ' in the Atan division below. The head's two strokes sit 10 pixels either side of the
        ' line, 15 pixels back from the tip.
        If X1 = X2 Then
            ' Vertical line
            x3 = X1 - 10
            x4 = X1 + 10
            If Y2 > Y1 Then
                y3 = Y2 - 15
            Else
                y3 = Y2 + 15
            End If
            y4 = y3
        ElseIf Y1 = Y2 Then
            ' Horizontal Line
            y3 = Y1 - 10
            y4 = Y1 + 10
            If X2 > X1 Then
                x3 = X2 - 15
            Else
                x3 = X2 + 15
            End If
            x4 = x3
        Else
            ' Diagonal Line
            ' Arrowlength is 16 pixels
            alpha = Math.Atan((Y2 - Y1) / (X2 - X1))
            yy1 = Math.Sin(alpha) * 16
            xx1 = Math.Cos(alpha) * 16
            If X2 > X1 Then
                k1 = X2 - xx1
                k2 = Y2 - yy1
            Else
                k1 = X2 + xx1
                k2 = Y2 + yy1
            End If
            ' (-sin, cos) is perpendicular to the line, so the two wing points lie 7 pixels either
            ' side of the base point. For (0,0) to (100,100), alpha is 45 degrees and the base is
            ' about (88.7,88.7). The wings are then about (83.7,93.6) and (93.6,83.7).
            x3 = k1 - (Math.Sin(alpha) * 7)
            x4 = k1 + (Math.Sin(alpha) * 7)
            y3 = k2 + (Math.Cos(alpha) * 7)
            y4 = k2 - (Math.Cos(alpha) * 7)
        End If

        g.DrawLine(System.Drawing.Pens.Blue, x3, y3, X2, Y2)
        g.DrawLine(System.Drawing.Pens.Blue, x4, y4, X2, Y2)
    End Sub

    Private Sub Panel1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel1.DragDrop
        Dim txt As String
        Dim ndx As Integer
        Try
            txt = e.Data.GetData(DataFormats.Text)
            If txt.StartsWith("PageBox") Then
                ' The data has the form "PageBox|n", so Mid from position 9 skips the 8-character
                ' prefix and Val reads the page index.
                ndx = Val(Mid(txt, 9))
                ' e.X and e.Y are screen coordinates. Subtracting the form position plus fixed
                ' offsets turns them into approximate panel coordinates.
                PageBoxes.Item(ndx).Left = e.X - (Me.Left + 20)
                PageBoxes.Item(ndx).Top = e.Y - (Me.Top + 140)
            End If
            ' Invalidating the panel repaints it, so the arrows follow the moved box.
            Panel1.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Panel1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel1.DragEnter
        ' Setting Effect is needed for the drop to be accepted and DragDrop to fire.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        showRules(e)
    End Sub


    Public Sub PageBoxMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim ndx As Integer
        Dim txt As String
        Try
            ndx = Val(sender.tag)
            ' The label's Tag holds its page number as text. The drag carries it after the
            ' "PageBox|" prefix that Panel1_DragDrop parses.
            txt = "PageBox|" + sender.tag
            PageBoxes.Item(ndx).DoDragDrop(txt, DragDropEffects.Copy)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub PageBoxDragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' Accepts text drags over a page box in the same way the panel does.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Public Sub PageBoxDragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim txt As String
        Dim i As Integer
        Dim ndx As Integer
        Try
            ' Check the page number this is being dropped on
            ndx = Val(sender.tag)
            txt = e.Data.GetData(DataFormats.Text)
            If txt.Contains("|") Then
                ' For "PageBox|3", i is 8, and txt keeps "PageBox|" including the bar.
                i = InStr(1, txt, "|")
                txt = Mid(txt, 1, i)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TopBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopBox.Click

    End Sub
End Class
