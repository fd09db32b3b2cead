' Lists the DataDestinations rows in an editable grid, lets the user save changes back through
' gXMLdbservice, and checks whether the selected destination can be reached. The load handler and
' both radio buttons run the same SELECT through gXMLdbservice.SelectQuery into the shared DS,
' then wrap its first table in a new DV that becomes the grid's source. Save and copy send DS back
' with UpdateData using that same SELECT. The test button reads the selected row's cells, then
' either opens an ADODB connection or checks a folder path.
Imports ADODB
Public Class frmDataDest

    ''' <summary>
    ''' Shared by every handler; each reload replaces it, so save and copy always send the most
    ''' recently loaded table and the edits made to it.
    ''' </summary>
    Dim DS As DataSet
    ''' <summary>
    ''' Rebuilt over DS.Tables(0) after every reload so that the grid edits the current DS and not a
    ''' replaced one.
    ''' </summary>
    Dim DV As DataView
    Private Sub frmDataDest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Call the function to add the Data types to the dropdown ComboBox:
            LoadTypes()

            ' Only the designer's columns are shown; indexes 0 to 7 below map to the SELECT's
            ' columns, so reordering grid columns changes which field each shows.
            Grid1.AutoGenerateColumns = False

            DS = New DataSet
            Dim sCommand As String = "SELECT DataDestNo, DataDestName, " & _
                    "DataDestTypeID, Filepath, Servername, Databasename, " & _
                    "Username, Password FROM DataDestinations;"

            DS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sCommand)
            ' Empty filter, sorted by DataDestNo, current rows only, so rows deleted in the grid
            ' disappear from view but stay in DS as pending deletes.
            DV = New DataView(DS.Tables(0), "", "DataDestNo", DataViewRowState.CurrentRows)

            Grid1.Columns.Item(0).DataPropertyName = "DataDestNo"
            Grid1.Columns.Item(1).DataPropertyName = "DataDestName"
            Grid1.Columns.Item(2).DataPropertyName = "DataDestTypeID"
            Grid1.Columns.Item(3).DataPropertyName = "Filepath"
            Grid1.Columns.Item(4).DataPropertyName = "Servername"
            Grid1.Columns.Item(5).DataPropertyName = "Databasename"
            Grid1.Columns.Item(6).DataPropertyName = "Username"
            Grid1.Columns.Item(7).DataPropertyName = "Password"
            Grid1.DataSource = DV

        Catch ex As Exception
            ' A failed query or a grid with fewer than eight columns lands here and leaves the
            ' grid unbound.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a new DS with the data destinations
    ''' </summary>
    Private Sub LoadLocalXML()

        DS = New DataSet("NewDataset")
        Dim sCommand As String = "SELECT DataDestNo, DataDestName, " & _
                "DataDestTypeID, Filepath, Servername, Databasename, " & _
                "Username, Password FROM DataDestinations;"

        DS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sCommand)

    End Sub


    ''' <summary>
    ''' Loads the DataDest Types for selection in the ComboBox column
    ''' </summary>
    Private Sub LoadTypes()


        Dim MyDataSet As DataSet = New DataSet()

        Dim dt As DataTable = New DataTable("TypeNames")
        dt.Columns.Add("TheID", Type.GetType("System.Byte"))
        dt.Columns.Add("TypeName", Type.GetType("System.String"))

        MyDataSet.Tables.Add(dt)

        Dim cols(0) As DataColumn
        cols(0) = MyDataSet.Tables(0).Columns(0)

        ' A unique constraint on TheID makes adding a second row with an existing ID throw.
        Dim co As UniqueConstraint = New UniqueConstraint(cols)
        MyDataSet.Tables(0).Constraints.Add(co)

        Dim dr As DataRow = MyDataSet.Tables(0).NewRow()
        dr(0) = 0
        dr(1) = "File Path"
        MyDataSet.Tables(0).Rows.Add(dr)

        dr = MyDataSet.Tables(0).NewRow()
        dr(0) = 1
        dr(1) = "SQL Server"
        MyDataSet.Tables(0).Rows.Add(dr)

        dr = MyDataSet.Tables(0).NewRow()
        dr(0) = 2
        dr(1) = "MS Access"
        MyDataSet.Tables(0).Rows.Add(dr)

        Dim column As DataGridViewComboBoxColumn = CType(Grid1.Columns(2), DataGridViewComboBoxColumn)

        dr = MyDataSet.Tables(0).NewRow()
        dr(0) = 3
        dr(1) = "MYSQL"
        MyDataSet.Tables(0).Rows.Add(dr)

        ' The ID chosen here is what cmdTest_Click reads from cell 2 to pick its test.
        column = CType(Grid1.Columns(2), DataGridViewComboBoxColumn)
        With column
            .DataSource = MyDataSet.Tables(0)
            .ValueMember = "TheID"
            .DisplayMember = "TypeName"
        End With

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' CheckedChanged also fires for the button being unchecked, so work runs only for the one
        ' that became checked.
        If RadioButton1.Checked Then
            LoadLocalXML()

            DV = New DataView(DS.Tables(0), "", "DataDestNo", DataViewRowState.CurrentRows)
            Grid1.DataSource = DV
            ' The copy button is shown only while this option is selected; RadioButton2 hides it.
            cmdCopy.Visible = True
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            DS = New DataSet
            Dim sCommand As String = "SELECT DataDestNo, DataDestName, " & _
                    "DataDestTypeID, Filepath, Servername, Databasename, " & _
                    "Username, Password FROM DataDestinations;"

            DS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sCommand)
            DV = New DataView(DS.Tables(0), "", "DataDestNo", DataViewRowState.CurrentRows)
            Grid1.DataSource = DV
            cmdCopy.Visible = False
        End If

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim sCommand As String = "SELECT DataDestNo, DataDestName, " & _
            "DataDestTypeID, Filepath, Servername, Databasename, " & _
            "Username, Password FROM DataDestinations;"

            ' Grid edits go through DV into DS.Tables(0), so DS carries the pending changes once the
            ' grid has left its current row (an untouched new row is dropped). The SELECT tells the
            ' service which table and columns they belong to.
            Grid1.CurrentCell = Nothing
            Dim result As Integer = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, sCommand, DS)
            ' The saved rows are no longer pending, so the next save does not send them again.
            DS.AcceptChanges()

            Dim s As String
            ' For example, result 3 gives "3 rows updated." and 0 gives "0 rows updated.".
            If result = 1 Then
                s = "1 row updated"
            Else
                s = result.ToString & " rows updated."
            End If

            MsgBox(s)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click
        Dim msg As String
        Try
            ' CInt throws on an empty type cell or when no row is current; the Catch reports it.
            Dim type = CInt(Grid1.CurrentRow.Cells(2).Value)

            ' Type 0 (File Path) tests a folder; 1, 2 and 3 test a database connection.
            If type > 0 Then 'Then test an ADODB connection
                Dim cn As New ADODB.Connection
                Dim connStr As String

                Cursor.Current = Cursors.WaitCursor
                frmMDI.lblMsg.Text = "Attempting to open database... Please wait"
                ' Lets the status label and cursor repaint before the connection attempt blocks.
                Application.DoEvents()

                'dim variables for SQL Server connection
                Dim srvr As String = CType(Grid1.CurrentRow.Cells(4).Value, String)
                Dim dbName As String = CType(Grid1.CurrentRow.Cells(5).Value, String)
                Dim uName As String = CType(Grid1.CurrentRow.Cells(6).Value, String)
                Dim pWord As String = CType(Grid1.CurrentRow.Cells(7).Value, String)


                Select Case type
                    Case 1
                        connStr = "Provider=SQLOLEDB;" _
                            & "SERVER=" & srvr & ";" _
                            & "DATABASE=" & dbName & ";" _
                            & "UID=" & uName & ";" _
                            & "pwd=" & pWord & ";"
                        With cn
                            .ConnectionString = connStr
                            .ConnectionTimeout = 10
                            .Open()
                        End With
                    Case 2
                        ' For the Jet type the Databasename cell is opened as the database file
                        ' path; server and user cells are not used.
                        cn.Provider = "Microsoft.Jet.OLEDB.4.0"
                        cn.Open(dbName)
                    Case 3
                        ' Type 3 connects through an ODBC driver rather than an OLE DB provider.
                        connStr = "DRIVER={MySQL ODBC 3.51 Driver};" _
                            & "SERVER=" & srvr & ";" _
                            & "DATABASE=" & dbName & ";" _
                            & "UID=" & uName & ";" _
                            & "PWD=" & pWord & "; OPTION=3"
                        With cn
                            .ConnectionString = connStr
                            .ConnectionTimeout = 10
                            .Open()
                        End With
                End Select

                ' A type with no matching Case leaves the connection closed, so no message
                ' appears; a failed Open throws instead and the Catch shows the error.
                If cn.State = ObjectStateEnum.adStateOpen Then
                    msg = "Database opened successfully"
                    MsgBox(msg)
                    cn.Close()
                End If
            Else ' Test a path
                Cursor.Current = Cursors.WaitCursor
                frmMDI.lblMsg.Text = "Attempting to find path... Please wait"
                Application.DoEvents()

                Dim aPath = CType(Grid1.CurrentRow.Cells(3).Value, String)
                If System.IO.Directory.Exists(aPath) Then
                    ' A folder that exists but ends with a backslash is still rejected: "C:\Data\"
                    ' gets the warning while "C:\Data" reports found OK.
                    If aPath.EndsWith("\") Then
                        msg = "Paths must be defined without the last '\' character."
                    Else
                        msg = aPath & " found OK."
                    End If
                Else
                    msg = aPath & " NOT found."
                End If
                MsgBox(msg)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Runs after the Try, so the status label and cursor are reset whether the test passed,
        ' failed or threw.
        frmMDI.lblMsg.Text = "..."
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        Try
            Dim sCommand As String = "SELECT DataDestNo, DataDestName, " & _
            "DataDestTypeID, Filepath, Servername, Databasename, " & _
            "Username, Password FROM DataDestinations;"

            ' Sends DS with the same SELECT as save, but without clearing the current cell or
            ' calling AcceptChanges, so the rows stay pending in DS afterwards.
            Dim result As Integer = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, sCommand, DS)

            Dim s As String
            If result = 1 Then
                s = "1 row updated"
            Else
                s = result.ToString & " rows updated."
            End If

            MsgBox(s)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
