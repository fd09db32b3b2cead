Imports System.Reflection

''' <summary>Activity definitions, project design and the Gantt chart (jobs 25 and 26).</summary>
Public Class ProjectTests
    Public Sub New()
        NewWorkGroup()
    End Sub

    Private Shared ReadOnly Property Forms As FlowBackOffice.My.MyProject.MyForms
        Get
            Return FlowBackOffice.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Types into a grid cell as a user does: the cell is entered, edited and left.</summary>
    Private Shared Sub Type(ByVal G As DataGridView, ByVal Row As Integer, ByVal Col As Integer, ByVal Text As String)
        G.CurrentCell = G.Rows(Row).Cells(Col)
        Assert.True(G.BeginEdit(True), "no edit")
        Assert.NotNull(G.EditingControl)
        G.EditingControl.Text = Text
        G.EndEdit()
    End Sub

    ''' <summary>Raises a control's DragDrop with the text that a drag carries.</summary>
    Private Shared Sub Drop(ByVal C As Control, ByVal Text As String)
        Dim e As New DragEventArgs(New DataObject(DataFormats.Text, Text), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        C.GetType().GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {e})
    End Sub

    <Fact>
    Public Sub ActivityDefinitionsPrerequisitesAndImportDefinition()
        Exec("INSERT INTO ImportDefs (ImportDefNo, ImportName) VALUES (2, 'Meters');")
        ' Mono's DataGridView fails when a row is added to a bound grid, so the activities are there.
        Exec("INSERT INTO ActivityNames (ActivityCode, ActivityName, ImportDefNo) VALUES ('A', 'Design', 1);")
        Exec("INSERT INTO ActivityNames (ActivityCode, ActivityName, ImportDefNo) VALUES ('B', 'Build', 1);")
        Ui.Run(Sub()
                   Dim F = Forms.frmActivityDef
                   F.Show()
                   Ui.Pause()
                   Dim G As DataGridView = F.GridActivities
                   Type(G, 0, 1, "Build walls")
                   Type(G, 1, 1, "Design plan")
                   Assert.Equal("Build walls", Query("SELECT ActivityName FROM ActivityNames WHERE ActivityCode = 'B';").Rows(0)(0))
                   Assert.Equal("Design plan", Query("SELECT ActivityName FROM ActivityNames WHERE ActivityCode = 'A';").Rows(0)(0))
                   G.CurrentCell = G.Rows(0).Cells(0)
                   Ui.Pause()
                   Assert.Equal("B", F.TextBox1.Text)
                   Drop(F.GridPreReqs, "Activity|A|Design plan")
                   ' The same prerequisite dropped again is not added twice.
                   Drop(F.Header4, "Activity|A|Design plan")
                   Drop(F.TextBox4, "ImportDef|2")
                   Ui.Pause()
                   Assert.Equal(1, Query("SELECT * FROM ActivityPrerequisites WHERE ActivityCode = 'B' AND MilestoneCode = 'A';").Rows.Count)
                   Assert.Equal(2, CInt(Query("SELECT ImportDefNo FROM ActivityNames WHERE ActivityCode = 'B';").Rows(0)(0)))
                   Assert.Equal("Meters", F.TextBox6.Text)
                   Assert.Equal(1, F.GridPreReqs.RowCount - If(F.GridPreReqs.AllowUserToAddRows, 1, 0))
                   F.Close()
               End Sub)
    End Sub
End Class
