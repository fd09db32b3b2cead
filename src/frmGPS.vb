''' <summary>
''' Lists unfinished jobs that have no position yet (latitude zero), fills in their latitude and
''' longitude and sends the edited rows back through the XML database service. The load handler
''' fills DS and DV for the grid and also builds the shared cache gDSgeoCodes/gDVgeoCodes from jobs
''' that already have a position, so it must run before geocoding. The geocode handler first looks
''' up each job's address in that cache and calls the web geocoder only on a miss. Every lookup it
''' makes, found or not, goes into the cache, so an address repeated among the jobs is requested
''' only once per cache. SaveChanges writes DS back, and Reload re-queries the grid while leaving
''' the cache as it is.
''' </summary>
Public Class frmGPS
    ''' <summary>
    ''' Holds the job rows from the service; grid edits and geocoded positions land here, and
    ''' SaveChanges sends this whole set back.
    ''' </summary>
    Dim DS As DataSet
    Dim DV As DataView

    Private Sub frmGPS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The same select text is built again in SaveChanges and Reload, and the update passes
            ' it along with DS, so the three must stay alike.
            Dim SQL As String = "SELECT JobNo, UnitNo, Building, StreetNo, Street, Suburb, latitude, longitude"
            SQL = SQL & " FROM Jobs WHERE (latitude=0) AND (CompleteDate is Null);"
            DS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)
            DV = New DataView(DS.Tables(0), "", "", DataViewRowState.CurrentRows)
            Grid1.DataSource = DV

            ' JobNo, UnitNo and Building are locked because only the address and position columns
            ' are meant to change; the count check keeps an unexpected result shape from raising
            ' an index error.
            If Grid1.Columns.Count > 2 Then
                Grid1.Columns(0).ReadOnly = True
                Grid1.Columns(1).ReadOnly = True
                Grid1.Columns(2).ReadOnly = True
            End If

            ' get the distinct addresses with positions, and use this data to set all others
            gDSgeoCodes = New DataSet
            ' One address can come back more than once if its jobs hold different coordinates; the
            ' lookup then takes the first match.
            SQL = "SELECT Distinct StreetNo, Street, Suburb, latitude, longitude"
            SQL = SQL & " FROM Jobs WHERE (latitude<>0);"
            gDSgeoCodes = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)
            ' The view is re-filtered for each job during geocoding and, showing current rows, it
            ' also sees rows added to its table in that run.
            gDVgeoCodes = New DataView(gDSgeoCodes.Tables(0), "", "", DataViewRowState.CurrentRows)

            lblNote.Text = "Only fields 'StreetNo', 'Street', and 'Suburb' are used to calculate Latitude and Longitude."

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdGeoCode_Click(sender As Object, e As EventArgs) Handles cmdGeoCode.Click
        Dim I As Integer = 0
        Dim iGeoCodeFail As Integer = 0
        Dim S As String
        Dim CountryRef As String
        Dim rRow As DataRow
        Dim iFound As Integer
        Dim D As Integer
        Dim Address As String
        Dim Lat, Lng As Double
        Dim FindString As String
        Dim requri As String
        Dim BaseUri As String
        Dim FoundNo As Integer = 0
        Dim WC As System.Net.WebClient

        Try

            ' An empty grid leaves before the wait cursor is set.
            If DV.Count < 1 Then Exit Sub
            CountryRef = GetWorkGroupDefault("CountryRef")

            BaseUri = My.Settings.GeoCodeURL & "?address="
            WC = New System.Net.WebClient

            Cursor.Current = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()

            ' The latitude cell of the current row is selected and the previous one cleared, so
            ' the grid shows progress; DoEvents lets it repaint during the blocking calls.
            For I = 0 To DV.Count - 1
                Grid1.Rows(I).Cells(6).Selected = True
                If I > 0 Then Grid1.Rows(I - 1).Cells(6).Selected = False
                Address = ""
                FindString = ""
                Dim StreetNo As String = ""
                Dim Street As String = ""
                Dim Suburb As String = ""
                System.Windows.Forms.Application.DoEvents()
                ' Two strings are built from the trimmed fields: Address for the request and
                ' FindString as a cache filter with quotes doubled. With "12", "High St" and "Kew"
                ' they become "12+High St,+Kew" and "(StreetNo = '12') AND (Street = 'High St')
                ' AND (Suburb = 'Kew')".
                If Not IsDBNull(DV(I).Item("StreetNo")) Then
                    If Trim(CStr(DV(I).Item("StreetNo"))) <> "" Then
                        StreetNo = Trim(CStr(DV(I).Item("StreetNo")))
                        FindString = "(StreetNo = '" & Trim(CStr(DV(I).Item("StreetNo"))).Replace("'", "''") & "')"
                        Address = Trim(CStr(DV(I).Item("StreetNo")))
                    End If
                End If
                If Not IsDBNull(DV(I).Item("Street")) Then
                    If Trim(CStr(DV(I).Item("Street"))) <> "" Then
                        Street = Trim(CStr(DV(I).Item("Street")))
                        If FindString = "" Then
                            Address = Trim(CStr(DV(I).Item("Street"))) & ","
                            FindString = "(Street = '" & Trim(CStr(DV(I).Item("Street"))).Replace("'", "''") & "')"
                        Else
                            Address = Address & "+" & Trim(CStr(DV(I).Item("Street"))) & ","
                            FindString = FindString & " AND (Street = '" & Trim(CStr(DV(I).Item("Street"))).Replace("'", "''") & "')"
                        End If
                    End If
                End If
                If Not IsDBNull(DV(I).Item("Suburb")) Then
                    If Trim(CStr(DV(I).Item("Suburb"))) <> "" Then
                        Suburb = Trim(CStr(DV(I).Item("Suburb")))
                        If FindString = "" Then
                            Address = Trim(CStr(DV(I).Item("Suburb")))
                            FindString = "(Suburb = '" & Trim(CStr(DV(I).Item("Suburb"))).Replace("'", "''") & "')"
                        Else
                            Address = Address & "+" & Trim(CStr(DV(I).Item("Suburb")))
                            FindString = FindString & " AND (Suburb = '" & Trim(CStr(DV(I).Item("Suburb"))).Replace("'", "''") & "')"
                        End If
                    End If
                End If

                ' An empty field must be empty in the cached address too, or a blank or partial
                ' address would take the position of any address that shares its other fields.
                If StreetNo = "" Then FindString = FindString & IIf(FindString = "", "", " AND ") & "(ISNULL(StreetNo, '') = '')"
                If Street = "" Then FindString = FindString & IIf(FindString = "", "", " AND ") & "(ISNULL(Street, '') = '')"
                If Suburb = "" Then FindString = FindString & IIf(FindString = "", "", " AND ") & "(ISNULL(Suburb, '') = '')"
                ' With every field blank the filter still matches only cache rows that are blank
                ' in all three.
                gDVgeoCodes.RowFilter = FindString
                If gDVgeoCodes.Count > 0 Then
                    DV(I).Item("latitude") = gDVgeoCodes(0).Item("latitude")
                    DV(I).Item("longitude") = gDVgeoCodes(0).Item("longitude")
                    ' The starting cache holds only nonzero positions, so a zero here comes from a
                    ' failed lookup added earlier in this run; it counts as a failure without a
                    ' new request.
                    If gDVgeoCodes(0).Item("latitude") = 0 Then
                        iGeoCodeFail = iGeoCodeFail + 1
                    Else
                        FoundNo = FoundNo + 1
                    End If
                Else
                    ' The new cache row holds the same trimmed fields the filter compares, so a
                    ' later job at this address matches it.
                    rRow = gDSgeoCodes.Tables(0).NewRow()

                    rRow.Item("StreetNo") = StreetNo
                    rRow.Item("Street") = Street
                    rRow.Item("Suburb") = Suburb

                    ' The earlier example becomes "12+High+St,+Kew,+" followed by the country
                    ' setting with its spaces also turned to "+".
                    Address = Address & ",+" & CountryRef
                    Address = Address.Replace(" ", "+")
                    Address = Address.Replace("++", "+")
                    ' The address is escaped so that an "&" or "#" in it stays part of it; the "+"
                    ' that stand for spaces are kept.
                    requri = BaseUri & Uri.EscapeDataString(Address).Replace("%2B", "+") & "&sensor=false"
                    ' A failed request raises an exception that ends the whole run at the
                    ' handler's catch, with no counts shown and nothing saved.
                    S = WC.DownloadString(requri)
                    ' An empty reply leaves the cache row without a position and changes neither
                    ' counter.
                    If S <> "" Then

                        ' The reply is searched as plain text: the number runs from just after the
                        ' marker to the next comma, and Val reads its leading number, so " -37.81"
                        ' gives -37.81. The longitude search starts at that comma, after the
                        ' latitude.
                        FindString = """lat"" :"
                        Lat = 0
                        Lng = 0
                        iFound = InStr(1, S, FindString, CompareMethod.Text)
                        If iFound > 1 Then
                            D = InStr(iFound, S, ",", CompareMethod.Text)
                            If D > 0 Then Lat = Val(Mid(S, iFound + FindString.Length, D - (iFound + FindString.Length)))
                        End If

                        If Lat <> 0 Then
                            FindString = """lng"" :"
                            iFound = InStr(D, S, FindString, CompareMethod.Text)
                            If iFound > 1 Then
                                D = InStr(iFound, S, ",", CompareMethod.Text)
                                If D > 0 Then Lng = Val(Mid(S, iFound + FindString.Length, D - (iFound + FindString.Length)))
                            End If
                        End If

                        ' A zero in either coordinate counts as not found; the zeros go into the
                        ' cache so repeats of this address fail without another request.
                        If Lat <> 0 And Lng <> 0 Then
                            rRow.Item("latitude") = Lat
                            rRow.Item("longitude") = Lng
                            DV(I).Item("latitude") = Lat
                            DV(I).Item("longitude") = Lng
                            FoundNo = FoundNo + 1
                        Else
                            rRow.Item("latitude") = 0
                            rRow.Item("longitude") = 0
                            iGeoCodeFail = iGeoCodeFail + 1
                        End If
                    End If

                    ' The row is cached whether or not the lookup worked.
                    gDSgeoCodes.Tables(0).Rows.Add(rRow)

                End If

                System.Windows.Forms.Application.DoEvents()
            Next

            ' Clears the progress mark on the last row, which the loop never clears itself.
            Grid1.Rows(DV.Count - 1).Cells(6).Selected = False
            Grid1.Rows(0).Cells(0).Selected = True

            Cursor.Current = Cursors.Default
            If iGeoCodeFail > 0 Then
                S = iGeoCodeFail.ToString & " Addresses could not be found."
            Else
                S = "All " & FoundNo.ToString & " addresses were found."
            End If
            MsgBox(S)

            ' The reload selects only jobs whose latitude is still zero, so jobs that were found
            ' drop out of the grid. A failed save keeps the grid, so its positions can be saved again.
            If SaveChanges() Then Reload()

            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        SaveChanges()
    End Sub

    ''' <summary>
    ''' Returns True only when the update call returns without error; on an exception the message is
    ''' shown and the result stays False.
    ''' </summary>
    Private Function SaveChanges() As Boolean
        Dim SQL As String
        Dim retCode As Integer
        Try
            SQL = "SELECT JobNo, UnitNo, Building, StreetNo, Street, Suburb, latitude, longitude"
            SQL = SQL & " FROM Jobs WHERE (latitude=0) AND (CompleteDate is Null);"
            ' The grid holds its current row in an open edit; ending it puts that row's changes in DS.
            Me.BindingContext(DV).EndCurrentEdit()
            retCode = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, SQL, DS)
            ' The count the update call returns is shown to the user as the number of rows
            ' updated.
            SQL = retCode.ToString & " rows updated."
            MsgBox(SQL)
            SaveChanges = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Private Sub CmdReload_Click(sender As Object, e As EventArgs) Handles CmdReload.Click
        Reload()
    End Sub
    ''' <summary>
    ''' DS and DV are replaced, so unsaved grid edits are lost; the geocode cache is not rebuilt and
    ''' keeps the rows added while geocoding.
    ''' </summary>
    Private Sub Reload()
        Dim SQL As String = "SELECT JobNo, UnitNo, Building, StreetNo, Street, Suburb, latitude, longitude"

        DS = New DataSet
        SQL = SQL & " FROM Jobs WHERE (latitude=0) AND (CompleteDate is Null);"
        DS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)
        DV = New DataView(DS.Tables(0), "", "", DataViewRowState.CurrentRows)
        Grid1.DataSource = DV
    End Sub
End Class
