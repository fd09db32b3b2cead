Imports System.Collections.Concurrent
Imports System.Threading

' The tests share the program's globals (work group, forms), so test classes must not run in parallel.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on one STA thread that keeps the program's default form instances, and answers
''' the modal windows that the program opens: each message box's text is kept in Messages, and a
''' modal window is handed to the next Reply in the queue, or else its Yes or OK button is clicked.
''' </summary>
Public Module Ui
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Replies As New Queue(Of Action(Of Form))
    Private ReadOnly Work As New BlockingCollection(Of Action)

    ''' <summary>The program's default form instances (My.Forms) of the UI thread.</summary>
    Friend ReadOnly Property Forms As FlowBackOffice.My.MyProject.MyForms
        Get
            Return FlowBackOffice.My.MyProject.Forms
        End Get
    End Property
    Private UiThread As Thread

    Public Sub Run(ByVal Body As Action)
        Dim Failure As Exception = Nothing
        Dim Done As New ManualResetEventSlim
        If UiThread Is Nothing Then
            UiThread = New Thread(AddressOf Pump)
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.IsBackground = True
            UiThread.Start()
        End If
        Work.Add(Sub()
                     Try
                         Messages.Clear()
                         Body()
                     Catch ex As Exception
                         Failure = ex
                     Finally
                         Replies.Clear()
                         Done.Set()
                     End Try
                 End Sub)
        Done.Wait()
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message & " (messages: " & String.Join(" / ", Messages) & ")", Failure)
    End Sub

    Private Sub Pump()
        Dim Answerer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler Answerer.Tick, AddressOf Answer
        Answerer.Start()
        For Each Job As Action In Work.GetConsumingEnumerable()
            Job()
        Next
    End Sub

    Private ReadOnly Answered As New HashSet(Of Form)

    ''' <summary>
    ''' Answers the newest modal window once. The answer is posted, so that a window that it opens
    ''' in turn is answered by a later tick.
    ''' </summary>
    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(w) w.Modal)
        If f Is Nothing OrElse Answered.Contains(f) Then Exit Sub
        Answered.Add(f)
        AddHandler f.VisibleChanged, Sub() If Not f.Visible Then Answered.Remove(f)
        If f.GetType().Name = "MessageBoxForm" Then
            Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
        End If
        Dim Reply As Action(Of Form) = If(Replies.Count > 0, Replies.Dequeue(), Sub(w) Click(w, "Yes", "OK"))
        f.BeginInvoke(Sub() Reply(f))
    End Sub

    ''' <summary>Clicks the first button of the window whose text is one of Texts.</summary>
    Public Sub Click(ByVal f As Form, ParamArray Texts() As String)
        For Each c As Control In f.Controls.Cast(Of Control).Concat(f.Controls.OfType(Of TableLayoutPanel).SelectMany(Function(p) p.Controls.Cast(Of Control))).ToList()
            If TypeOf c Is Button AndAlso Texts.Contains(c.Text) Then
                CType(c, Button).PerformClick()
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>Shows the main window once, as the program starts: its login is answered with
    ''' the work group and user of the globals.</summary>
    Public Sub ShowMainWindow()
        If Forms.frmMDI.Visible Then Exit Sub
        Dim Group As String = gGroupname
        Replies.Enqueue(Sub(f)
                            Forms.DialogLogin.TxtGroup.Text = Group
                            Forms.DialogLogin.TxtUser.Text = "tester"
                            Forms.DialogLogin.TxtPassword.Text = "secret"
                            Click(f, "OK")
                        End Sub)
        Forms.frmMDI.Show()
        Pause(1500)
    End Sub

    ''' <summary>Raises a control's event as Windows Forms does, through its protected On... method.</summary>
    Public Sub Raise(ByVal Target As Control, ByVal EventName As String, ByVal e As EventArgs)
        Target.GetType().GetMethod("On" & EventName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, New Object() {e})
    End Sub

    ''' <summary>Drops Text on the control, as a drag from another screen ends.</summary>
    Public Sub Drop(ByVal Target As Control, ByVal Text As String)
        Raise(Target, "DragDrop", New DragEventArgs(New DataObject(DataFormats.Text, Text), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>
    ''' Types Text into a grid cell as a user does: the cell is entered, edited (a combo box's item of
    ''' that text is chosen) and, unless Open, its edit is ended; the row is not left.
    ''' </summary>
    Public Sub Type(ByVal Grid As DataGridView, ByVal Row As Integer, ByVal Col As Integer, ByVal Text As String, Optional ByVal Open As Boolean = False)
        Grid.CurrentCell = Grid.Rows(Row).Cells(Col)
        Assert.True(Grid.BeginEdit(True), "no edit")
        Dim Box As ComboBox = TryCast(Grid.EditingControl, ComboBox)
        If Box Is Nothing Then Grid.EditingControl.Text = Text Else Box.SelectedIndex = Box.FindStringExact(Text)
        If Not Open Then Grid.EndEdit()
    End Sub

    ''' <summary>Presses a key such as Enter or Tab in a grid, as the grid gets it from its cell's editor.</summary>
    Public Sub Press(ByVal Grid As DataGridView, ByVal Key As Keys)
        Grid.GetType().GetMethod("ProcessDialogKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Grid, New Object() {Key})
    End Sub

    ''' <summary>Selects a grid row and presses the Delete key on it, as the grid gets the key.</summary>
    Public Sub PressDelete(ByVal Row As DataGridViewRow)
        Dim Grid As DataGridView = Row.DataGridView
        Grid.Focus()
        Grid.CurrentCell = Row.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        Row.Selected = True
        For Each KeyEvent As String In {"KeyDown", "KeyUp"}
            Raise(Grid, KeyEvent, New KeyEventArgs(Keys.Delete))
        Next
    End Sub

    ''' <summary>
    ''' Clicks a grid row's header with the real pointer, while Held (such as ctrl or shift) is held
    ''' down, and then presses Key (xdotool key names; "" for none), as a user does: xdotool moves
    ''' the pointer and types while the message loop runs.
    ''' </summary>
    Public Sub ClickAndPress(ByVal Row As DataGridViewRow, ByVal Key As String, Optional ByVal Held As String = "")
        Dim Grid As DataGridView = Row.DataGridView
        BringUp(Grid)
        Dim R As Rectangle = Grid.GetCellDisplayRectangle(Grid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index, Row.Index, False)
        Dim P As Point = Grid.PointToScreen(New Point(Grid.RowHeadersWidth \ 2, R.Y + R.Height \ 2))
        ' The button is held down a moment, and Held a moment longer, as a hand does: Mono's drag
        ' loop (Measure, Activity Defs) reads the keys that follow the release before the grid's selection.
        Dim Click As String = If(Held = "", "", "keydown " & Held & " ") & "mousedown 1 sleep 0.1 mouseup 1" & If(Held = "", "", " sleep 0.3 keyup " & Held)
        Process.Start("xdotool", "mousemove " & P.X & " " & P.Y & " sleep 0.3 " & Click & If(Key = "", "", " sleep 0.5 key " & Key))
        Pause(2500)
    End Sub

    ''' <summary>Clicks the middle of a control (such as a button) with the real pointer, as a user does.</summary>
    Public Sub ClickOn(ByVal Target As Control)
        BringUp(Target)
        Dim P As Point = Target.PointToScreen(New Point(Target.Width \ 2, Target.Height \ 2))
        Process.Start("xdotool", "mousemove " & P.X & " " & P.Y & " sleep 0.3 click 1")
        Pause(2500)
    End Sub

    ''' <summary>
    ''' The user sees the control: its window is put at the top left of a main window that fills the
    ''' screen, in front of the windows that other tests left open.
    ''' </summary>
    Private Sub BringUp(ByVal Target As Control)
        Forms.frmMDI.SetBounds(0, 0, 1280, 1000)
        Forms.frmMDI.BringToFront()
        Target.FindForm().Location = Point.Empty
        Target.FindForm().BringToFront()
        Pause(1000)
    End Sub

    ''' <summary>
    ''' Drags with the mouse from a grid cell onto the middle of a control, as a user does: the real
    ''' pointer is moved by xdotool while the message loop runs.
    ''' </summary>
    Public Sub MouseDrag(ByVal From As DataGridViewCell, ByVal Onto As Control)
        Dim R As Rectangle = From.DataGridView.GetCellDisplayRectangle(From.ColumnIndex, From.RowIndex, False)
        Dim A As Point = From.DataGridView.PointToScreen(New Point(R.X + R.Width \ 2, R.Y + R.Height \ 2))
        Dim B As Point = Onto.PointToScreen(New Point(Onto.Width \ 2, Onto.Height \ 2))
        Dim Moves As String = String.Join(" ", Enumerable.Range(1, 8).Select(Function(i) "mousemove " & (A.X + (B.X - A.X) * i \ 8) & " " & (A.Y + (B.Y - A.Y) * i \ 8) & " sleep 0.1"))
        Process.Start("xdotool", "mousemove " & A.X & " " & A.Y & " sleep 0.3 mousedown 1 sleep 0.3 " & Moves & " sleep 0.3 mouseup 1")
        Pause(4000)
    End Sub

    ''' <summary>Lets the message loop run, so that timers and posted events are handled.</summary>
    Public Sub Pause(Optional ByVal Milliseconds As Integer = 300)
        Dim Until As Date = Now.AddMilliseconds(Milliseconds)
        While Now < Until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub
End Module
