''' <summary>
''' Lets the user assign a person, by pay number, to each task type at a chosen depot. On load it
''' fills the depot combo box and the parallel DepotIDs array. Setting the first selection fires the
''' selection handler, which rebuilds the grid with one row per task type and creates a DepotPersons
''' row holding "." wherever none exists. Dropping text onto a grid row checks it against Persons
''' and writes it to that row's DepotPersons record. Grid columns hold task type ID, task type name,
''' pay number and person name, in that order.
''' </summary>
Public Class frmDepotPersons
  ''' <summary>
  ''' Depot IDs indexed in step with ComboBox1 items; the array keeps one trailing slot beyond the
  ''' last depot, so two depots give three entries, the last being 0.
  ''' </summary>
  Private DepotIDs() As Integer
  Private Sub frmDepotPersons_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Without the flag no depots are loaded, so the combo box stays empty and the grid is never
    ' filled.
    If IsPowerMap = False Then
      lblErr.Text = "This form can only be used with a PoerMap Database!"
      Exit Sub
    End If
    LoadDepots()

  End Sub
  Private Sub LoadDepots()
    Dim rs As New DataView
    Dim i, j As Integer
    Dim depot As String
    Dim sql As String

    Try
      ReDim DepotIDs(0)
      DepotIDs(0) = 0
      sql = "Select DepotID, Depot From Depots ORDER BY Depot;"
      If OpenRSreadOnly(rs, sql) Then
        For j = 0 To rs.Count - 1
          ' Grows the array one ahead of i so that DepotIDs(i) matches the combo item added in the
          ' same pass.
          ReDim Preserve DepotIDs(i + 1)
          DepotIDs(i) = rs(j).Item("DepotID")
          depot = rs(j).Item("Depot")
          ComboBox1.Items.Add(depot)
          i = i + 1
        Next j
      Else
        MsgBox("No depots found in the PowerMap Database.")
      End If
      ' Selecting the first depot raises SelectedIndexChanged, which fills the grid for it.
      If i > 0 Then ComboBox1.SelectedIndex = 0


    Catch ex As Exception
      MsgBox(ex.Message)

    End Try
  End Sub
  Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
    Dim rs As New DataView
    Dim rs1 As New DataView
    Dim si, i, DepotID As Integer
    Dim payNo As String = ""
    Dim Name As String
    Dim sql As String
    Dim r As DataRow
    Dim ds As DataSet
    Dim RowsAdded As Integer

    ' An index of -1 means no depot is selected, so there is nothing to look up.
    If ComboBox1.SelectedIndex < 0 Then Exit Sub
    Try
      Grid1.Rows.Clear()
      DepotID = DepotIDs(ComboBox1.SelectedIndex)
      ' cycle through all the task types
      sql = "Select TaskTypeID, TaskType from TaskTypes Order By TaskTypeID;"

      If OpenRSreadOnly(rs, sql) Then
        For i = 0 To rs.Count - 1

          Dim TypeID As Integer = rs(i).Item("TaskTypeID")
          Grid1.Rows.Add()
          si = Grid1.RowCount - 1
          Grid1.Rows(si).Cells(0).Value = TypeID
          Grid1.Rows(si).Cells(1).Value = rs(i).Item("TaskType")

          ' now get the DepotPersons record for the Task
          sql = "Select TaskTypeID, DepotID, PayNo From DepotPersons Where (TaskTypeID = " & TypeID.ToString & ")"
          sql = sql & " AND (DepotID = " & DepotID.ToString & ");"
          ds = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sql)
          If ds.Tables.Count > 0 Then
            With ds.Tables(0)
              ' A missing DepotPersons row is created with PayNo "." so that a later drop has an
              ' existing row for its Update to change.
              If .Rows.Count = 0 Then

                r = ds.Tables(0).NewRow()
                payNo = "."
                r.Item("TaskTypeID") = TypeID
                r.Item("DepotID") = DepotID
                r.Item("PayNo") = payNo
                ds.Tables(0).Rows.Add(r)
                RowsAdded = gXMLdbservice.InsertData(gGroupname, gUserName, gPassword, sql, ds)
              Else
                payNo = ds.Tables(0).Rows(0).Item("PayNo")
              End If
            End With

          End If
          Grid1.Rows(si).Cells(2).Value = payNo

          Name = ""
          ' Skips the one-character "." placeholder, leaving the name cell empty for unassigned
          ' task types.
          If Len(payNo) > 1 Then
            sql = "Select FirstName, Surname From Persons WHERE (PayNo = '" & Replace(payNo, "'", "''") & "');"


            If OpenRSreadOnly(rs1, sql) Then
              Name = rs1(0).Item("Firstname") + " " + rs1(0).Item("Surname")

            End If
            Grid1.Rows(si).Cells(3).Value = Name
          End If

        Next i
      End If

    Catch ex As Exception
      MsgBox(ex.Message)

    End Try
  End Sub
  Private Sub Grid1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Grid1.DragDrop
    Dim rs As New DataView
    Dim PayNo, Name, sql As String
    Dim DepotID As Integer, TypeID As Integer

    Try

      ' The dropped text is taken as the pay number.
      PayNo = e.Data.GetData(DataFormats.Text)

      If Grid1.CurrentRow Is Nothing Then
        MsgBox("No current row")
        Exit Sub
      End If

      Name = ""
      sql = "Select FirstName, Surname From Persons WHERE (PayNo = '" & Replace(PayNo, "'", "''") & "');"

      ' OpenRSreadOnly is True for an empty result too, so an unknown pay number has no row 0.
      If OpenRSreadOnly(rs, sql) AndAlso rs.Count > 0 Then
        Name = rs(0).Item("Firstname") + " " + rs(0).Item("Surname")
      End If
      ' An unknown pay number leaves both the grid and the database unchanged.
      If Name = "" Then
        MsgBox("Invalid PayNo")
        Exit Sub
      End If
      Grid1.CurrentRow.Cells(2).Value = PayNo
      Grid1.CurrentRow.Cells(3).Value = Name

      DepotID = DepotIDs(ComboBox1.SelectedIndex)
      TypeID = Grid1.CurrentRow.Cells(0).Value

      ' Quotes are doubled so the pay number stays one SQL string literal; only the row for this
      ' task type and the selected depot is changed.
      sql = "Update DepotPersons Set PayNo = '" & Replace(PayNo, "'", "''") & "' Where (TaskTypeID = " & TypeID.ToString & ")"
      sql = sql & " AND (DepotID = " & DepotID.ToString & ");"
      ExecuteXML(sql)

    Catch ex As Exception
      MsgBox(ex.Message)

    End Try
  End Sub

  Private Sub Grid1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Grid1.DragEnter
    If e.Data.GetDataPresent(DataFormats.Text) Then
      ' Without a Copy effect the drop is refused, so only text data ever reaches DragDrop.
      e.Effect = DragDropEffects.Copy
    End If
  End Sub
End Class
