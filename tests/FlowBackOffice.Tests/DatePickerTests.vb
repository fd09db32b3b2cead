''' <summary>Forms.DialogDatePicker, the date dialog of New Jobs and Project Design.</summary>
Public Class DatePickerTests

    <Fact>
    Public Sub OkStoresTheChosenDateAndCancelKeepsTheOld()
        Ui.Run(Sub()
                   ' gSelectedDate is both the dialog's input and its output. The calendar opens
                   ' on it, and a date picked there is written back only when the dialog ends with
                   ' OK.
                   gSelectedDate = #3/4/2025#
                   Dim Shown As Date
                   Ui.Replies.Enqueue(Sub(f)
                                          ' The calendar's start date is read before it is
                                          ' changed, which proves the dialog opened on
                                          ' gSelectedDate.
                                          Shown = Forms.DialogDatePicker.MonthCalendar1.SelectionStart
                                          Forms.DialogDatePicker.MonthCalendar1.SetDate(#5/6/2025#)
                                          Ui.Click(f, "OK")
                                      End Sub)
                   Assert.Equal(DialogResult.OK, Forms.DialogDatePicker.ShowDialog())
                   Assert.Equal(#3/4/2025#, Shown)
                   Assert.Equal(#5/6/2025#, gSelectedDate)
                   ' This time the calendar is changed but the dialog is cancelled, so
                   ' gSelectedDate must keep the date stored by the OK run.
                   Ui.Replies.Enqueue(Sub(f)
                                          Forms.DialogDatePicker.MonthCalendar1.SetDate(#7/8/2025#)
                                          Ui.Click(f, "Cancel")
                                      End Sub)
                   Assert.Equal(DialogResult.Cancel, Forms.DialogDatePicker.ShowDialog())
                   Assert.Equal(#5/6/2025#, gSelectedDate)
               End Sub)
    End Sub
End Class
