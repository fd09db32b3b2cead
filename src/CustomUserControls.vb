''' <summary>
''' Each added box is kept both in this list and on HostPanel. Remove takes boxes back in
''' last-added-first order.
''' </summary>
Public Class TextBoxArray
    Inherits CollectionBase

    Private ReadOnly HostPanel As Panel
    Public Function AddNewBox(ByVal LblTag As String, ByVal Xpos As Integer, ByVal Ypos As Integer) As TextBox
        Dim Newbox As New TextBox
        List.Add(Newbox)
        HostPanel.Controls.Add(Newbox)
        With Newbox
            .Tag = LblTag
            .Width = 200
            .Height = 44
            .Multiline = True
            .ScrollBars = ScrollBars.Both
            .Location = New Drawing.Point(Xpos, Ypos)
        End With
        Return Newbox
    End Function

    Default Public ReadOnly Property Item(ByVal Index As Integer) As TextBox
        Get
            Item = CType(List.Item(Index), TextBox)
        End Get
    End Property
    Public Sub New(ByVal host As Panel)
        MyBase.New()
        HostPanel = host
    End Sub
    Public Sub Remove()
        If Count > 0 Then
            ' The last box is read before RemoveAt, so the panel and the list drop the same box.
            ' Swapping these two lines would take a different box off the panel. When there are no
            ' boxes, nothing happens.
            HostPanel.Controls.Remove(Item(Count - 1))
            List.RemoveAt(Count - 1)
        End If
    End Sub
End Class
Public Class TextBoxList

    Inherits CollectionBase

    Private ReadOnly HostPanel As SplitterPanel
    Public Function AddNewBox(ByVal Xpos As Single, ByVal Ypos As Single, ByVal TagVal As String) As TextBox
        Dim Newbox As New TextBox
        List.Add(Newbox)
        HostPanel.Controls.Add(Newbox)
        With Newbox
            .Tag = TagVal
            ' CInt rounds to the nearest integer, with ties to even: 2.5 becomes 2 and 3.5 becomes
            ' 4.
            .Location = New Drawing.Point(CInt(Xpos), CInt(Ypos))
            .Size = New Drawing.Size(120, 23)
            .AllowDrop = True
            AddHandler .DragDrop, New DragEventHandler(AddressOf DropHandler)
            AddHandler .DragEnter, New DragEventHandler(AddressOf DragHandler)
        End With
        Return Newbox
    End Function

    Default Public ReadOnly Property Item(ByVal Index As Integer) As TextBox
        Get
            Item = CType(List.Item(Index), TextBox)
        End Get
    End Property
    Public Sub New(ByVal host As SplitterPanel)
        MyBase.New()
        HostPanel = host
    End Sub
    Public Sub Remove()
        If Count > 0 Then
            ' Read before RemoveAt so the panel and the list drop the same box.
            HostPanel.Controls.Remove(Item(Count - 1))
            List.RemoveAt(Count - 1)
        End If
    End Sub
    Public Sub DragHandler(ByVal sender As Object, ByVal e As DragEventArgs)

    End Sub
    Public Sub DropHandler(ByVal sender As Object, ByVal e As DragEventArgs)

    End Sub
End Class
''' <summary>
''' Each added choice list is kept both in this list and on HostPanel. Remove takes lists back in
''' last-added-first order.
''' </summary>
Public Class ChoiceListArray
    Inherits CollectionBase

    Private ReadOnly HostPanel As Panel
    Public Function AddNewCombo(ByVal LblTag As String, ByVal Xpos As Integer, ByVal Ypos As Integer) As ComboBox
        Dim NewCombo As New ComboBox
        List.Add(NewCombo)
        HostPanel.Controls.Add(NewCombo)
        With NewCombo
            .Tag = LblTag
            .Width = 200
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Location = New Drawing.Point(Xpos, Ypos)
        End With
        Return NewCombo
    End Function

    Default Public ReadOnly Property Item(ByVal Index As Integer) As ComboBox
        Get
            Item = CType(List.Item(Index), ComboBox)
        End Get
    End Property
    Public Sub New(ByVal host As Panel)
        MyBase.New()
        HostPanel = host
    End Sub
    Public Sub Remove()
        If Count > 0 Then
            HostPanel.Controls.Remove(Item(Count - 1))
            List.RemoveAt(Count - 1)
        End If
    End Sub
End Class

''' <summary>
''' The grid of a sorted DataView that adds rows through its new row. Mono's DataGridView removes
''' its new row while the current cell is in it, sets edited values on rows that are not in edit,
''' and rebuilds its rows when a committed row moves in the sort, in the middle of moving the
''' current cell: each ends the program. So under Mono the new row only asks the binding for a new
''' item (UserAddedRow is not raised), a row is put in edit before its cell is, and the edit and
''' the row that is left are committed (a new row left untouched is cancelled) before the current
''' cell moves.
''' </summary>
Public Class NewRowGrid
    Inherits DataGridView
    Private Shared ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
    Private Leaving As Boolean
    Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean, ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
        If OnMono AndAlso Not Leaving AndAlso DataSource IsNot Nothing AndAlso CurrentRow IsNot Nothing Then
            Dim Item As DataRowView = TryCast(CurrentRow.DataBoundItem, DataRowView)
            Dim SameRow As Boolean = rowIndex = CurrentCellAddress.Y
            Leaving = True
            Try
                If Not EndEdit() Then Return False
                If Item Is Nothing Then
                    ' No bound row was current: nothing is pending.
                ElseIf SameRow Then
                    ' A committed row may have moved in the sort: the move follows it.
                    For Each r As DataGridViewRow In Rows
                        If TypeOf r.DataBoundItem Is DataRowView AndAlso CType(r.DataBoundItem, DataRowView).Row Is Item.Row Then rowIndex = r.Index
                    Next
                ElseIf Item.IsNew AndAlso Item.Row.ItemArray.All(Function(v) IsDBNull(v)) Then
                    CurrentCell = Nothing
                    Item.CancelEdit()
                ElseIf Item.IsNew OrElse Item.IsEdit Then
                    Item.EndEdit()
                    CType(BindingContext(DataSource, DataMember), CurrencyManager).Refresh()
                End If
            Finally
                Leaving = False
            End Try
            rowIndex = Math.Min(rowIndex, RowCount - 1)
        End If
        Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
    End Function
    Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
        ' Mono sets a value on a row that is not in edit at once, which moves it in the sort mid-edit.
        Dim Item As DataRowView = TryCast(Rows(e.RowIndex).DataBoundItem, DataRowView)
        If OnMono AndAlso Item IsNot Nothing Then Item.BeginEdit()
        MyBase.OnCellBeginEdit(e)
    End Sub
    Protected Overrides Sub OnUserAddedRow(ByVal e As DataGridViewRowEventArgs)
        If OnMono AndAlso DataSource IsNot Nothing Then
            CType(BindingContext(DataSource, DataMember), CurrencyManager).AddNew()
        Else
            MyBase.OnUserAddedRow(e)
        End If
    End Sub
End Class
