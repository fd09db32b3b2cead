''' <summary>
''' Lets the user choose one date, shared with the caller through gSelectedDate: OK or a
''' double-click on the calendar stores the selection and closes with OK, while Cancel closes and
''' leaves gSelectedDate as it was.
''' </summary>
Public Class DialogDatePicker

    Private Sub DialogDatePicker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Opens on the date that the caller left in gSelectedDate; an unset date opens on today.
        If gSelectedDate = Date.MinValue Then
            MonthCalendar1.SetDate(Today)
        Else
            MonthCalendar1.SetDate(gSelectedDate)
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' SelectionStart keeps only the first day when a range is selected.
        gSelectedDate = MonthCalendar1.SelectionStart
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub MonthCalendar1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthCalendar1.DoubleClick
        ' A double-click takes the same path as OK, so both store the date alike.
        OK_Button_Click(sender, e)
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
