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
''' Under Mono, a modal window (a message box, an InputBox) that closes leaves no window with the
''' keyboard, as no window manager activates its owner again, and a click on a grid gives the grid the
''' keyboard only while its window has it; a click on a row header selects the row but leaves another
''' row current. The main window adds this filter so that a clicked grid takes the keyboard, and a row
''' that a header click selects becomes current with the selection kept, as under .NET.
''' </summary>
Public Class GridClick
    Implements IMessageFilter
    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        Const WM_LBUTTONDOWN As Integer = &H201
        Dim Clicked As DataGridView = If(m.Msg = WM_LBUTTONDOWN, TryCast(Control.FromHandle(m.HWnd), DataGridView), Nothing)
        If Clicked Is Nothing Then Return False
        If Not Clicked.Focused Then Clicked.Focus()
        Dim Hit As DataGridView.HitTestInfo = Clicked.HitTest(CShort(m.LParam.ToInt32() And &HFFFF), CShort(m.LParam.ToInt32() >> 16))
        ' The row is made current once the grid has handled the click and chosen the selection.
        If Hit.Type = DataGridViewHitTestType.RowHeader Then
            Dim Shown As Object = DeleteRowsGrid.Item(Clicked.Rows(Hit.RowIndex))
            Clicked.BeginInvoke(Sub() MakeCurrent(Clicked, Shown))
        End If
        Return False
    End Function
    ''' <summary>
    ''' The row that shows Shown becomes current. The move may commit an edited row that then moves
    ''' in the sort, so the rows are found by what they show (DeleteRowsGrid.Item), not by place.
    ''' </summary>
    Friend Shared Sub MakeCurrent(ByVal Grid As DataGridView, ByVal Shown As Object)
        Dim Row As DataGridViewRow = DeleteRowsGrid.RowShowing(Grid, Shown)
        If Row Is Nothing OrElse Not Row.Selected OrElse Row Is Grid.CurrentRow Then Exit Sub
        Dim Kept As List(Of Object) = Grid.SelectedRows.Cast(Of DataGridViewRow).Select(AddressOf DeleteRowsGrid.Item).ToList()
        Grid.CurrentCell = Row.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        For Each r As DataGridViewRow In Grid.Rows
            r.Selected = Kept.Contains(DeleteRowsGrid.Item(r))
        Next
    End Sub
End Class

''' <summary>
''' A grid that deletes rows with the Delete key. Mono's Delete key takes the selected rows by their
''' place in SelectedRows, which its move off a deleted current row clears, and so ends the program:
''' each selected row is deleted on its own. Mono also moves the current cell off a deleted row, and
''' its list's position off a row above one, onto rows that no longer stand for their items (a blank
''' row, the new row): the rows are deleted with no current cell and the list at its first row, and
''' then the current row, else the next row that stays, else the one before, becomes current.
''' </summary>
Public Class DeleteRowsGrid
    Inherits DataGridView
    Protected Shared ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
    Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
        If Not OnMono OrElse e.KeyCode <> Keys.Delete OrElse Not AllowUserToDeleteRows Then Return MyBase.ProcessDataGridViewKey(e)
        Dim Doomed As List(Of Object) = SelectedRows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(AddressOf Item).ToList()
        If Doomed.Count = 0 Then Return MyBase.ProcessDataGridViewKey(e)
        Dim Stays As List(Of DataGridViewRow) = Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow AndAlso Not Doomed.Contains(Item(r))).ToList()
        Dim Following As DataGridViewRow = If(CurrentRow Is Nothing, Nothing, If(Stays.FirstOrDefault(Function(r) r.Index >= CurrentRow.Index), Stays.LastOrDefault()))
        Dim Kept As Object = If(Following Is Nothing, Nothing, Item(Following))
        Dim Column As Integer = If(CurrentCell, Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)).ColumnIndex
        CurrentCell = Rows(0).Cells(Column)
        CurrentCell = Nothing
        ' The moves may have committed rows, which builds the rows again: the rows are found by their items.
        For Each Row As DataGridViewRow In Rows.Cast(Of DataGridViewRow).Where(Function(r) Doomed.Contains(Item(r))).OrderByDescending(Function(r) r.Index).ToList()
            ClearSelection()
            Row.Selected = True
            ProcessDeleteKey(e.KeyData)
        Next
        Following = RowShowing(Me, Kept)
        If Following IsNot Nothing Then CurrentCell = Following.Cells(Column)
        Return True
    End Function
    ''' <summary>What a row shows: its list item's data row, else the row itself.</summary>
    Friend Shared Function Item(ByVal Row As DataGridViewRow) As Object
        Return If(TypeOf Row.DataBoundItem Is DataRowView, CType(Row.DataBoundItem, DataRowView).Row, Row)
    End Function
    ''' <summary>The row of Grid that shows Shown (see Item), or Nothing.</summary>
    Friend Shared Function RowShowing(ByVal Grid As DataGridView, ByVal Shown As Object) As DataGridViewRow
        Return Grid.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) Item(r) Is Shown)
    End Function
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' A MouseDown handler that starts a drag (Measure, Activity Defs) runs GridClick's move of a
        ' row header click before Mono's grid selects the row: the row is made current here.
        Dim Hit As HitTestInfo = HitTest(e.X, e.Y)
        If OnMono AndAlso Hit.Type = DataGridViewHitTestType.RowHeader Then GridClick.MakeCurrent(Me, Item(Rows(Hit.RowIndex)))
    End Sub
End Class

''' <summary>
''' The grid of a sorted DataView that adds rows through its new row. Mono's DataGridView removes
''' its new row while the current cell is in it, sets edited values on rows that are not in edit,
''' and rebuilds its rows when a committed row moves in the sort, in the middle of moving the
''' current cell: each ends the program. So under Mono the new row only asks the binding for a new
''' item (UserAddedRow is not raised), a row is put in edit before its cell is, and the edit and
''' the row that is left are committed (a new row left untouched is cancelled) before the current
''' cell moves, and the current row's edit when the grid loses the focus. Its combo columns show and
''' store through DisplayMember and ValueMember, which Mono's combo cell ignores.
''' </summary>
Public Class NewRowGrid
    Inherits DeleteRowsGrid
    Private Leaving As Boolean
    Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean, ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
        ' Mono counts hidden columns' widths when it scrolls the current cell into view, and so
        ' scrolls the columns before a hidden one out of sight: a hidden column takes its least width.
        For Each Column As DataGridViewColumn In Columns
            If OnMono AndAlso Not Column.Visible Then Column.Width = Column.MinimumWidth
        Next
        If OnMono AndAlso Not Leaving AndAlso DataSource IsNot Nothing AndAlso CurrentRow IsNot Nothing Then
            Dim Item As DataRowView = TryCast(CurrentRow.DataBoundItem, DataRowView)
            Dim SameRow As Boolean = rowIndex = CurrentCellAddress.Y
            ' While a reset or a delete of the list moves the current cell, the rows still stand for the old list.
            Dim Manager As CurrencyManager = CType(BindingContext(DataSource, DataMember), CurrencyManager)
            Dim Stale As Boolean = RowCount - If(NewRowIndex >= 0, 1, 0) <> Manager.Count
            Dim Target As DataRowView = If(SameRow, Item, If(rowIndex >= 0 AndAlso rowIndex < RowCount, TryCast(Rows(rowIndex).DataBoundItem, DataRowView), Nothing))
            Leaving = True
            Try
                If Not EndEdit() Then Return False
                If Item Is Nothing OrElse SameRow OrElse Stale Then
                    ' No bound row was current, the move stays in the row, or the rows are stale: nothing is committed.
                ElseIf Item.IsNew AndAlso Item.Row.ItemArray.All(Function(v) IsDBNull(v)) Then
                    CurrentCell = Nothing
                    Item.CancelEdit()
                ElseIf Item.IsNew OrElse Item.IsEdit Then
                    Item.EndEdit()
                    Manager.Refresh()
                End If
                ' A committed row may have moved in the sort: the move follows the row it was aimed at.
                Dim Moved As DataGridViewRow = If(Target Is Nothing, Nothing, RowShowing(Me, Target.Row))
                If Moved IsNot Nothing Then rowIndex = Moved.Index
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
    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        ' Mono's grid ends only the cell's edit here, while .NET's also commits the current row to its list.
        MyBase.OnLeave(e)
        Dim Item As DataRowView = If(OnMono AndAlso CurrentRow IsNot Nothing, TryCast(CurrentRow.DataBoundItem, DataRowView), Nothing)
        If Item Is Nothing OrElse Not (Item.IsNew OrElse Item.IsEdit) OrElse Item.Row.ItemArray.All(Function(v) IsDBNull(v)) Then Exit Sub
        Item.EndEdit()
        ' The rows are built again, as after a commit in a move, and the current cell follows the row.
        CType(BindingContext(DataSource, DataMember), CurrencyManager).Refresh()
        Dim Moved As DataGridViewRow = RowShowing(Me, Item.Row)
        If Moved IsNot Nothing AndAlso CurrentCell IsNot Nothing Then CurrentCell = Moved.Cells(CurrentCell.ColumnIndex)
    End Sub
    Protected Overrides Sub OnColumnAdded(ByVal e As DataGridViewColumnEventArgs)
        If OnMono AndAlso TypeOf e.Column Is DataGridViewComboBoxColumn Then e.Column.CellTemplate = New MemberComboCell
        MyBase.OnColumnAdded(e)
    End Sub
    Protected Overrides Sub OnUserAddedRow(ByVal e As DataGridViewRowEventArgs)
        If OnMono AndAlso DataSource IsNot Nothing Then
            CType(BindingContext(DataSource, DataMember), CurrencyManager).AddNew()
        Else
            MyBase.OnUserAddedRow(e)
        End If
    End Sub
    ''' <summary>
    ''' Mono's combo cell shows the value itself and stores the chosen item's text: this one shows the
    ''' item's DisplayMember and stores its ValueMember, as .NET's does, and opens on the cell's item.
    ''' </summary>
    Private Class MemberComboCell
        Inherits DataGridViewComboBoxCell
        ''' <summary>The Wanted member of the list item whose Known member reads as Value, or Nothing.</summary>
        Private Function Lookup(ByVal Known As String, ByVal Value As Object, ByVal Wanted As String) As Object
            For Each Entry As Object In CType(ListBindingHelper.GetList(DataSource), IList)
                Dim Fields As ComponentModel.PropertyDescriptorCollection = ComponentModel.TypeDescriptor.GetProperties(Entry)
                If Convert.ToString(Fields(Known).GetValue(Entry)) = Convert.ToString(Value) Then Return Fields(Wanted).GetValue(Entry)
            Next
            Return Nothing
        End Function
        Private ReadOnly Property Bound As Boolean
            Get
                Return DataSource IsNot Nothing AndAlso ValueMember <> "" AndAlso DisplayMember <> ""
            End Get
        End Property
        Protected Overrides Function GetFormattedValue(ByVal value As Object, ByVal rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, ByVal valueTypeConverter As ComponentModel.TypeConverter, ByVal formattedValueTypeConverter As ComponentModel.TypeConverter, ByVal context As DataGridViewDataErrorContexts) As Object
            Return If(If(Bound, Lookup(ValueMember, value, DisplayMember), Nothing), MyBase.GetFormattedValue(value, rowIndex, cellStyle, valueTypeConverter, formattedValueTypeConverter, context))
        End Function
        Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As ComponentModel.TypeConverter, ByVal valueTypeConverter As ComponentModel.TypeConverter) As Object
            If Not Bound Then Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
            ' No item chosen stores the null value.
            Return If(Lookup(DisplayMember, formattedValue, ValueMember), cellStyle.DataSourceNullValue)
        End Function
        Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
            MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            Dim Box As ComboBox = CType(DataGridView.EditingControl, ComboBox)
            Box.SelectedIndex = Box.FindStringExact(Convert.ToString(initialFormattedValue))
        End Sub
    End Class
End Class
