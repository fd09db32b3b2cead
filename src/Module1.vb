Imports System
Imports System.Data
Imports System.Math
Imports System.Object
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Reflection
Imports System.Web
Imports System.Text.RegularExpressions
Imports ADODB
Imports System.Net

Module Module1
    ''' <summary>
    ''' These three values are passed, in this order, as the first arguments of every SelectQuery,
    ''' UpdateData and ExecuteQuery call in this module, so they must be set before any query helper
    ''' runs.
    ''' </summary>
    Public gGroupname As String
    Public gUserName As String
    Public gPassword As String
    ''' <summary>
    ''' Must be assigned before any helper here is called, since nothing in this module creates it
    ''' and every query goes through it.
    ''' </summary>
    Public gXMLdbservice As dbwebservice.Service1
    ''' <summary>
    ''' Number of the destination that ConRemote or gDataDestPath currently belongs to.
    ''' OpenDataDestination returns at once when asked for this number, sets it to 0 while
    ''' switching, and stores the new number only after a successful open.
    ''' </summary>
    Public gDataDestNo As Integer ' The data destination number
    ''' <summary>
    ''' True after OpenDataDestination accepted a folder destination (type 0 or below) and False
    ''' once it starts opening a database destination. It tells whether gDataDestPath or ConRemote
    ''' belongs to gDataDestNo.
    ''' </summary>
    Public gDataDestIsFile As Boolean
    ''' <summary>
    ''' Folder of a file-type destination, stored without a trailing backslash: for "D:\Out\"
    ''' OpenDataDestination stores "D:\Out".
    ''' </summary>
    Public gDataDestPath As String
    ''' <summary>
    ''' ADODB connection to the current database destination, used by GetFunctionString,
    ''' ExecuteExternal and GetExternalFunction. OpenDataDestination closes and replaces it when
    ''' another database destination is opened, so a recordset from one caller is not usable across
    ''' such a switch.
    ''' </summary>
    Public ConRemote As ADODB.Connection
    Public LocalProxy As WebProxy
    Public PersonsOpen As Boolean
    Public TemplateOpen As Boolean
    Public NewJobsOpen As Boolean
    Public gLatitude As Double
    Public gLongitude As Double
    ''' <summary>
    ''' In SetSyncFlags a False value moves the cut-off day two days further ahead.
    ''' </summary>
    Public IsAccess As Boolean ' rather Jet
    Public IsPowerMap As Boolean
    Public gMapOpen As Boolean
    Public gSelectedDate As Date
    Public gEmailOK As Boolean
    Public gDSgeoCodes As DataSet
    Public gDVgeoCodes As DataView
    ''' <summary>
    ''' Filled by GetPolygonExtremes with one entry per zone in ZoneID order. The array is grown to
    ''' PolyCount each time, so it ends with one unused element and loops over it stop at UBound -
    ''' 1. With three zones the bounds are 0 to 3 and entries 0 to 2 are used.
    ''' </summary>
    Public Polygons() As PolygonExtremes ' An array containing the X and Y min and max values of the polygons designating the areas
    ''' <summary>
    ''' Holds one segment per stored zone point. The segments of each polygon sit together between
    ''' that polygon's StartIndex and EndIndex, in PointNo order.
    ''' </summary>
    Public PolyLines() As PolyLine
    Public ZoneNumbers() As Integer ' An array containing the Only the Zone Nos that are present in all the polygons


    ''' <summary>
    ''' Reads each ZoneID's point count and its longitude and latitude bounding box from ZonePoints
    ''' into Polygons. GetZoneNo calls it when no zone is loaded. LoadPolyLines must run after it,
    ''' because it sizes PolyLines and assigns StartIndex and EndIndex from these counts.
    ''' </summary>
    Public Sub GetPolygonExtremes()
        Dim PolyCount As Integer
        Dim i As Integer
        Dim sSQL As String
        Dim DSmax As DataSet
        Dim DVmax As DataView

        PolyCount = 0
        ' Both arrays are cut back to a single slot. A reset PolyLines has UBound 0, which makes
        ' GetZoneNo call LoadPolyLines again after a reload.
        ReDim Polygons(0)
        ReDim PolyLines(0)
        sSQL = "SELECT ZoneID, COUNT(PointNo) AS Vcount, MIN(Longitude) AS Xmin, MAX(Longitude) AS Xmax, MIN(Latitude) AS Ymin, MAX(Latitude) AS Ymax"
        sSQL = sSQL & " From ZonePoints GROUP BY ZoneID;"
        DSmax = New DataSet
        DSmax = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sSQL)
        ' Sorting on ZoneID gives Polygons the same order as the ZoneID, PointNo sort in
        ' LoadPolyLines. The sequential StartIndex values assigned there are only right while both
        ' orders agree.
        DVmax = New DataView(DSmax.Tables(0), "", "ZoneID", DataViewRowState.CurrentRows)
        If DVmax.Count > 0 Then
            i = 0
            For i = 0 To DVmax.Count - 1
                PolyCount = PolyCount + 1
                ' ReDim Preserve keeps the earlier entries and adds one slot. The slot at
                ' PolyCount stays empty until the next row fills it, which leaves the trailing
                ' spare slot.
                ReDim Preserve Polygons(PolyCount)
                Polygons(PolyCount - 1).PoligonID = DVmax(i)("ZoneID")
                ' The point count also equals the number of segments LoadPolyLines builds for the
                ' zone, because every point becomes the end of one segment.
                Polygons(PolyCount - 1).VerticeCount = DVmax(i)("Vcount")
                Polygons(PolyCount - 1).Xmin = DVmax(i)("Xmin")
                Polygons(PolyCount - 1).Xmax = DVmax(i)("Xmax")
                Polygons(PolyCount - 1).Ymin = DVmax(i)("Ymin")
                Polygons(PolyCount - 1).Ymax = DVmax(i)("Ymax")
            Next i

        End If

    End Sub
    ''' <summary>
    ''' Turns the ordered points of each zone into closed edges. Each point ends one segment whose
    ''' start is the point read before it. The first segment of every zone then gets the zone's last
    ''' point as its start, which closes the ring. It also stores each segment's slope and intercept
    ''' and each polygon's index range. It expects Polygons to be loaded and ZonePoints not to
    ''' change between the two queries.
    ''' </summary>
    Public Sub LoadPolyLines() ' Load this array necessary for mapping jobs to zones
        Dim i As Integer
        Dim j As Integer
        Dim TotalCount As Integer
        Dim sSQL As String
        Dim X1 As Double
        Dim Y1 As Double
        Dim DSV As DataSet
        Dim DV As DataView
        Dim PrevZoneID As Long

        TotalCount = 0
        ' Sums the point counts of all zones. The loop stops at UBound - 1 because the last
        ' Polygons slot is the empty spare.
        For i = 0 To UBound(Polygons) - 1
            TotalCount = TotalCount + Polygons(i).VerticeCount
        Next

        ' Gives one slot per point plus spares: with 10 points the bounds are 0 to 11, and slots
        ' 10 and 11 keep zero coordinates.
        ReDim PolyLines(TotalCount + 1)

        DSV = New DataSet
        sSQL = "Select * FROM zonepoints;"
        DSV = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sSQL)
        ' The ZoneID, PointNo order keeps each zone's points together and in drawing order, and it
        ' matches the ZoneID order of Polygons.
        DV = New DataView(DSV.Tables(0), "", "ZoneID, PointNo", DataViewRowState.CurrentRows)


        ' Starting from -1 makes the first row open a new zone for any non-negative ZoneID.
        PrevZoneID = -1 ' Just a start
        i = 0
        ' j is the index of the first segment of the zone being read, or -1 before any zone has
        ' started.
        j = -1
        If DV.Count > 0 Then
            For i = 0 To DV.Count - 1
                PolyLines(i).PoligonID = DV(i)("ZoneID")
                ' For a zone's first row this start is still the previous row's point, or 0,0 for
                ' the very first row. It is overwritten when the zone is closed.
                PolyLines(i).X1 = X1
                PolyLines(i).Y1 = Y1
                PolyLines(i).X2 = DV(i)("longitude")
                PolyLines(i).Y2 = DV(i)("latitude")
                ' A new ZoneID closes the zone just finished: its first segment gets the previous
                ' row's point, which is that zone's last point. For zone 5 with points A, B and C
                ' in rows 0 to 2, segments 1 and 2 run A to B and B to C. When row 3 starts zone
                ' 6, segment 0 becomes C to A.
                If DV(i)("ZoneID") <> PrevZoneID Then
                    If j >= 0 Then
                        PolyLines(j).X1 = X1
                        PolyLines(j).Y1 = Y1
                    End If
                    j = i
                End If
                X1 = DV(i)("longitude")
                Y1 = DV(i)("latitude")
                PrevZoneID = DV(i)("ZoneID")
            Next
        End If
        ' The last zone has no following row to trigger its closing, so its first segment is
        ' closed here with the final point read.
        If j >= 0 Then
            PolyLines(j).X1 = X1
            PolyLines(j).Y1 = Y1
        End If

        ' The spare slots have zero coordinates, so they take the X1 = X2 branch and keep m and c
        ' at 0.
        For i = 0 To UBound(PolyLines) - 1
            ' A vertical segment has no finite slope, so m and c are set to 0. GetZoneNo tests X1
            ' = X2 before it uses m or c, so these zeros never act as a line equation.
            If PolyLines(i).X1 = PolyLines(i).X2 Then
                PolyLines(i).m = 0
                PolyLines(i).c = 0
            Else
                ' Stores the line through both ends as Y = mX + c. For (0,0) to (2,4), m = 4 / 2 =
                ' 2 and c = 4 - 2 * 2 = 0. A horizontal segment gets m = 0 and c equal to its Y.
                PolyLines(i).m = (PolyLines(i).Y2 - PolyLines(i).Y1) / (PolyLines(i).X2 - PolyLines(i).X1)
                PolyLines(i).c = PolyLines(i).Y2 - (PolyLines(i).m * PolyLines(i).X2)
            End If
        Next
        j = 0
        ' The index ranges are cumulative counts: zones with 4 and 3 points get segments 0 to 3
        ' and 4 to 6.
        For i = 0 To UBound(Polygons) - 1
            Polygons(i).StartIndex = j
            Polygons(i).EndIndex = j + Polygons(i).VerticeCount - 1
            j = j + Polygons(i).VerticeCount
        Next i

    End Sub

    Public Structure DBfield
        Dim Name As String
        Dim Type As String
    End Structure
    ''' <summary>
    ''' Pairs a template HeaderID with its value, the same pairing that JobInfo strings hold as
    ''' HeaderID=value items.
    ''' </summary>
    Public Structure JobInfoField
        Dim HeaderID As Integer
        Dim InfoValue As String
    End Structure
    ''' <summary>
    ''' Returns True only when XmlDocument.LoadXml parses the whole text without throwing. Any
    ''' exception from LoadXml leaves the result False.
    ''' </summary>
    Public Function IsXML(ByRef DocText As String) As Boolean
        Dim x As New System.Xml.XmlDocument
        Dim e As Exception

        IsXML = False
        Try
            x.LoadXml(DocText)
            IsXML = True
        Catch e ' The document is most probably not XML
        End Try
    End Function
    ''' <summary>
    ''' Sends a statement with the session credentials through ExecuteQuery and returns whatever
    ''' text comes back; SetSyncFlags ignores that text.
    ''' </summary>
    Public Function ExecuteXML(ByVal SQL) As String


        ExecuteXML = gXMLdbservice.ExecuteQuery(gGroupname, gUserName, gPassword, SQL)

    End Function

    ''' <summary>
    ''' Decides whether a job's info value satisfies one export rule. Method names the test. An
    ''' unknown or empty Method falls through the Select and returns False, while "Always" ignores
    ''' both values.
    ''' </summary>
    Public Function RuleMatch(ByVal InfoValue As String, ByVal RuleInfoValue As String, ByVal Method As String) As Boolean

        Dim InfoSingle As Double
        Dim RuleInfoSingle As Double
        Dim InfoLen As Integer
        Dim RuleInfoLen As Integer

        RuleMatch = False
        Select Case Method
            Case "Always"
                RuleMatch = True
            Case "Equals"
                If InfoValue = RuleInfoValue Then RuleMatch = True
            ' Contains, StartsWith and EndsWith are String methods that compare case-sensitively.
            ' An empty rule value matches any info value in all three.
            Case "Contains"
                If InfoValue.Contains(RuleInfoValue) Then RuleMatch = True
            Case "StartsWith"
                If InfoValue.StartsWith(RuleInfoValue) Then RuleMatch = True
            Case "EndsWith"
                If InfoValue.EndsWith(RuleInfoValue) Then RuleMatch = True
            Case "NotEquals"
                If Not (InfoValue = RuleInfoValue) Then RuleMatch = True
            Case "LessThan"
                ' Val reads only the leading number and gives 0 for text with none. So "12abc"
                ' counts as 12 and "abc" as 0, and "abc" LessThan "5" matches.
                InfoSingle = Val(InfoValue)
                RuleInfoSingle = Val(RuleInfoValue)
                If InfoSingle < RuleInfoSingle Then RuleMatch = True
            Case "MoreThan"
                InfoSingle = Val(InfoValue)
                RuleInfoSingle = Val(RuleInfoValue)
                If InfoSingle > RuleInfoSingle Then RuleMatch = True
            Case "ShorterThan"
                InfoLen = Len(InfoValue)
                ' Compares the character count with the numeric rule value. "abcd" ShorterThan "5"
                ' matches because 4 < 5. A rule value of "x" becomes 0, so nothing is ShorterThan
                ' it.
                RuleInfoLen = Val(RuleInfoValue)
                If InfoLen < RuleInfoLen Then RuleMatch = True
            Case "LongerThan"
                InfoLen = Len(InfoValue)
                RuleInfoLen = Val(RuleInfoValue)
                If InfoLen > RuleInfoLen Then RuleMatch = True
        End Select


    End Function

    ''' <summary>
    ''' Only the thirteen listed job-management columns return False. Every other name, including an
    ''' empty one, counts as transferable.
    ''' </summary>
    Public Function IsTransferField(ByVal FieldName As String) As Boolean
        ' This function returns false if the field is not suitable for transfer (i.e. JobStatus etc.)
        Select Case FieldName
            Case "JobNo"
                IsTransferField = False
            Case "JobTypeID"
                IsTransferField = False
            Case "AssignedTo"
                IsTransferField = False
            Case "AssignedDate"
                IsTransferField = False
            Case "JobStatus"
                IsTransferField = False
            Case "DoneBy"
                IsTransferField = False
            Case "StartDate"
                IsTransferField = False
            Case "CompleteDate"
                IsTransferField = False
            Case "MobileGPS"
                IsTransferField = False
            Case "SyncFlag"
                IsTransferField = False
            Case "NextJobNo"
                IsTransferField = False
            Case "PrevJobNo"
                IsTransferField = False
            Case "JobInfo"
                IsTransferField = False
            Case Else
                IsTransferField = True
        End Select
    End Function

    ''' <summary>
    ''' Links import rows to open jobs (null NextJobNo) of the same import definition. Each job's
    ''' PremiseID is looked up in the premise column of DSMeasured, and a match gets the job number
    ''' in that row's Mapped_JobNo column, which must already exist. With CancelExisting, unmatched
    ''' jobs are cancelled and saved, and the return is UpdateData's count. Otherwise nothing is
    ''' saved and 0 is returned. Exceptions are shown in a message box.
    ''' </summary>
    Public Function MapExistingJobs(ByRef DSMeasured As DataSet, ByVal PremiseColNo As Integer, ByVal ImportDefNo As Integer, ByVal CancelExisting As Boolean) As Integer
        ' This function checks the open new jobs for those belonging to this import definition and maps them to the same improt def
        Dim MasterFields As String
        Dim Masterkey As String
        Dim DSJOBS As DataSet
        Dim Row As Integer
        Dim sSQL As String
        Dim DVMaster As DataView
        Dim DMRow As Integer
        Dim MapCount As Integer


        MapCount = 0
        Try
            DSJOBS = New DataSet
            sSQL = "SELECT JobNo, PremiseID, JobStatus, CompleteDate FROM Jobs "
            sSQL = sSQL & " WHERE (ImportDefNo=" & ImportDefNo.ToString & ") AND (NextJobNo Is Null);"
            DSJOBS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sSQL)

            MasterFields = DSMeasured.Tables(0).Columns(PremiseColNo).ColumnName
            ' Sorting the view on the premise column lets Find search by key. Find gives -1 when
            ' no row matches, and one of the rows when several share the premise.
            DVMaster = New DataView(DSMeasured.Tables(0), "", MasterFields, DataViewRowState.CurrentRows)
            DVMaster.Sort = MasterFields

            For Row = 0 To DSJOBS.Tables(0).Rows.Count - 1
                Masterkey = DSJOBS.Tables(0).Rows(Row)("PremiseID")
                DMRow = DVMaster.Find(Masterkey)
                If DMRow >= 0 Then
                    ' The view is over the caller's DSMeasured table, so the job number lands in
                    ' the caller's data.
                    DVMaster(DMRow)("Mapped_JobNo") = DSJOBS.Tables(0).Rows(Row)("Jobno")
                ElseIf CancelExisting Then
                    ' Just cancel those that doesn't exist in the import
                    DSJOBS.Tables(0).Rows(Row)("JobStatus") = "Cancelled"
                    ' This status, the CompleteDate and the still-null NextJobNo are what
                    ' ExportCancelled later selects on.
                    DSJOBS.Tables(0).Rows(Row)("CompleteDate") = Now
                End If
            Next
            ' Save the updated jobs
            If CancelExisting Then
                ' The SELECT that loaded DSJOBS goes to UpdateData with the changed DataSet. Jobs
                ' that were only mapped are unchanged rows in it.
                MapCount = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, sSQL, DSJOBS)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        MapExistingJobs = MapCount

    End Function

    ''' <summary>
    ''' Runs the export actions for cancelled jobs not yet handled. Every negative-numbered export
    ''' rule of a job's type is tested, and each matching rule calls ExecuteExternal with a
    ''' parameter string built from literals and job fields. The return counts successful external
    ''' calls, not jobs. All jobs are saved in one UpdateData at the end, so an exception before
    ''' that point saves none of them.
    ''' </summary>
    Public Function ExportCancelled() As Integer
        Dim DSOPEN As DataSet
        Dim DVTran As DataView
        Dim sSQL As String
        Dim RuleSQL As String
        Dim UpdCount As Integer
        Dim ExtFunctionName As String ' the Function name in the FunctionNames table
        Dim HeaderID As Integer
        Dim Infoval As String
        Dim JobInfoVal As String
        Dim JobNo As Integer
        Dim JobTypeID As Integer
        Dim Row As Integer
        Dim ThisRule As Boolean
        Dim Parameters() As String
        Dim ParameterList As String
        Dim RuleInfoVal As String
        Dim Method As String
        Dim i As Integer
        Dim p As Integer
        Dim ParameterNos() As String
        Dim tmpString As String
        Dim Failed As Boolean

        ' Look for all cancelled jobs
        Try
            ExportCancelled = 0


            sSQL = "Select JobNo, JobTypeID, NextJobNo, JobInfo FROM Jobs Where (CompleteDate > 2) AND (NextJobNo is Null) AND (JobStatus = 'Cancelled');"
            DSOPEN = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sSQL)
            If DSOPEN.Tables(0).Rows.Count > 0 Then
                DVTran = New DataView
                tmpString = ""
                For Row = 0 To DSOPEN.Tables(0).Rows.Count - 1
                    JobNo = DSOPEN.Tables(0).Rows(Row)("JobNo")
                    JobTypeID = DSOPEN.Tables(0).Rows(Row)("JobTypeID")
                    Failed = False
                    If IsDBNull(DSOPEN.Tables(0).Rows(Row)("JobInfo")) Then
                        JobInfoVal = ""
                    Else
                        JobInfoVal = DSOPEN.Tables(0).Rows(Row)("JobInfo")
                    End If
                    ' Get all the ExportRules items for this job type that has a negetive
                    ' export rule No belonging to it
                    RuleSQL = "SELECT ExportRuleNo, FunctionName, ParameterList, HeaderID, InfoValue, Method"
                    RuleSQL = RuleSQL & " FROM ExportRules WHERE (JobTypeID = " & JobTypeID.ToString & ") and (ExportRuleNo < 0)"
                    RuleSQL = RuleSQL & " ORDER BY ExportRuleNo DESC;"
                    ' Rule numbers are negative and sorted descending, so -1 runs before -2 and so
                    ' on.
                    If OpenRSreadOnly(DVTran, RuleSQL) Then
                        For i = 0 To DVTran.Count - 1
                            ThisRule = False
                            ExtFunctionName = DVTran(i)("FunctionName")
                            ParameterList = DVTran(i)("ParameterList")
                            ' A null HeaderID, InfoValue or Method makes the rule unconditional:
                            ' ThisRule is set and RuleMatch is never called for it.
                            If IsDBNull(DVTran(i)("HeaderID")) Then
                                HeaderID = 0
                                ThisRule = True
                            Else
                                HeaderID = DVTran(i)("HeaderID")
                            End If

                            If IsDBNull(DVTran(i)("InfoValue")) Then
                                RuleInfoVal = ""
                                ThisRule = True
                            Else
                                RuleInfoVal = DVTran(i)("InfoValue")
                            End If
                            If IsDBNull(DVTran(i)("Method")) Then
                                Method = ""
                                ThisRule = True
                            Else
                                Method = DVTran(i)("Method")
                            End If
                            If Not ThisRule Then
                                ' Otherwise the value stored under HeaderID in this job's JobInfo
                                ' is tested with the rule's Method. A header missing from JobInfo
                                ' gives "".
                                Infoval = GetInfoVal(JobInfoVal, HeaderID)
                                ThisRule = RuleMatch(Infoval, RuleInfoVal, Method)
                            End If
                            If ThisRule Then
                                ' The function name is the rule name
                                ' All the parameters must ne resolved for the function.
                                If Trim(ParameterList) = "" Then
                                    tmpString = ""
                                Else
                                    ' Entries are trimmed. An entry in round brackets is a
                                    ' literal; any other entry is a field name resolved for this
                                    ' job by GetFieldValue, which also searches JobInfo. For "(5),
                                    ' PremiseID" the list becomes "5," followed by the job's
                                    ' PremiseID.
                                    Parameters = Split(ParameterList, ",")
                                    ReDim ParameterNos(UBound(Parameters))
                                    For p = 0 To UBound(Parameters)
                                        Parameters(p) = Trim(Parameters(p))
                                        If Parameters(p).StartsWith("(") Then
                                            ' Mid from position 2 with length Len - 2 drops the
                                            ' first and last characters, so "(abc)" gives "abc".
                                            ParameterNos(p) = Mid(Parameters(p), 2, Len(Parameters(p)) - 2) ' Jus strip the round brackets
                                        Else
                                            ParameterNos(p) = GetFieldValue(JobNo, Parameters(p))
                                        End If
                                    Next
                                    ' The values are joined with commas again. ReplaceParameters
                                    ' later splits on commas, so a field value that contains a
                                    ' comma becomes two parameters.
                                    tmpString = ParameterNos(0)
                                    For p = 1 To UBound(Parameters)
                                        tmpString = tmpString & "," & ParameterNos(p)
                                    Next
                                End If
                                ' ExecuteExternal returns True only after it has run the statement
                                ' or skipped a SELECT. Any other outcome marks the job as failed,
                                ' so all of its rules run again on the next call.
                                If ExecuteExternal(ExtFunctionName, tmpString) Then
                                    ExportCancelled = ExportCancelled + 1
                                Else
                                    Failed = True
                                End If
                            End If
                        Next
                    End If
                    ' Finally update the next jobs number field with 0, unless an external function
                    ' failed: the job is then exported again next time.
                    If Not Failed Then DSOPEN.Tables(0).Rows(Row)("NextJobNo") = 0
                Next
                ' sSQL is the SELECT that produced DSOPEN. It is passed with the changed rows so
                ' that all NextJobNo values are saved together.
                UpdCount = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, sSQL, DSOPEN)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Function
    ''' <summary>
    ''' Checks that every row of DSmeasured has a job type present in DSJobTypes. It returns False
    ''' at the first row whose JobTypeID matches no job type, and True for an empty table. A null or
    ''' non-numeric cell in JobTypeColNo fails the Integer conversion and the exception reaches the
    ''' caller.
    ''' </summary>
    Public Function CheckForValidJobTypes(ByRef DSmeasured As DataSet, ByRef DSJobTypes As DataSet, ByVal JobTypeColNo As Integer) As Boolean
        Dim Row As Integer
        Dim DV As DataView
        Dim JobTypeID As Integer
        Dim filter As String

        CheckForValidJobTypes = True
        For Row = 0 To DSmeasured.Tables(0).Rows.Count - 1
            JobTypeID = DSmeasured.Tables(0).Rows(Row)(JobTypeColNo)
            filter = "JobTypeID = " & JobTypeID.ToString
            DV = New DataView(DSJobTypes.Tables(0), filter, "", DataViewRowState.CurrentRows)
            If DV.Count < 1 Then
                CheckForValidJobTypes = False
                Exit Function
            End If
        Next

    End Function
    ''' <summary>
    ''' Looks the header number up in an already loaded DataSet instead of querying. It returns the
    ''' first match's HeaderID, or -1 when the job type has no header with that text.
    ''' </summary>
    Public Function GetHeaderID(ByRef DSTemplates As DataSet, ByVal JobTypeID As Integer, ByVal InfoHeader As String) As Integer
        ' This function needs to look in an open datasource for the InfoHeader number
        Dim DV As DataView
        Dim filter As String

        GetHeaderID = -1
        ' Single quotes in the header text are doubled so the text stays inside the quoted literal
        ' of the RowFilter expression.
        filter = "(JobTypeID = " & JobTypeID.ToString & ") AND (InfoHeader = '" & Replace(InfoHeader, "'", "''") & "')"
        DV = New DataView(DSTemplates.Tables(0), filter, "", DataViewRowState.CurrentRows)
        If DV.Count > 0 Then
            GetHeaderID = DV(0)("HeaderID")
        End If
    End Function
    ''' <summary>
    ''' Each item must end with "|", because the loop stops at UBound - 1 and never reads the piece
    ''' after the last separator. For "3=Red|7=Blue|" header 7 gives "Blue", but for "3=Red|7=Blue"
    ''' header 7 gives "". An empty JobInfo returns "". The first item with a matching header wins.
    ''' </summary>
    Public Function GetInfoVal(ByRef JobInfo As String, ByRef HeaderID As Integer) As String
        ' This function looks for the specified header in the JobInfo string and returns the InfoValue specified for that Header
        Dim h As Integer
        Dim j As Integer
        Dim InfoArr() As String
        Dim Equals As Integer

        GetInfoVal = ""
        InfoArr = Split(JobInfo, "|")
        For j = 0 To UBound(InfoArr) - 1
            Equals = InStr(1, InfoArr(j), "=", CompareMethod.Text)
            ' At least one character must come before the first "=". The value is everything after
            ' that "=", so "4=a=b|" gives "a=b" for header 4.
            If Equals > 1 Then
                ' Val turns the header text into a number, so "03" and "3" both match HeaderID 3.
                h = Val(Mid(InfoArr(j), 1, Equals - 1))
                If h = HeaderID Then
                    GetInfoVal = Mid(InfoArr(j), Equals + 1)
                    Exit For
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns the ZoneID of the first zone, in ascending ZoneID order, whose polygon contains the
    ''' point, or 0 when none does. Ypos is latitude and Xpos longitude, the Y and X of PolyLine.
    ''' After a bounding-box check, a horizontal line through the point must cross the polygon's
    ''' edges an odd number of times on both sides. A vertical line must then do the same above and
    ''' below before the zone is accepted.
    ''' </summary>
    Public Function GetZoneNo(ByVal Ypos As Double, ByVal Xpos As Double) As Integer
        Dim isInside As Boolean
        Dim i As Integer ' loop variable for scanning polygons
        Dim ZoneNo As Integer
        Dim j As Integer
        Dim PolyID As Integer
        Dim TRcount As Integer ' Right pointing ray count
        Dim TLcount As Integer ' Left pointing ray count
        Dim Bcount As Integer 'Bottom pointing ray count
        Dim Tcount As Integer 'Top pointing ray count
        Dim SCROSSLOC As Double
        Dim TCROSSLOC As Double

        ' 1. Construct the polyLine Array if this is the first time called.
        If UBound(Polygons) < 1 Then GetPolygonExtremes() ' Redim the polygons array, get the Min and Max values

        ' After GetPolygonExtremes resets PolyLines to UBound 0, this loads the segments. Once any
        ' point is loaded, LoadPolyLines leaves UBound at 2 or more, so later calls skip it.
        If UBound(PolyLines) < 2 Then LoadPolyLines()

        ' 2. Loop through polygons checking for intersection
        ZoneNo = 0
        ' Stops at UBound - 1 to skip the spare slot. When zones overlap, Exit For returns the
        ' lowest ZoneID that contains the point.
        For i = 0 To UBound(Polygons) - 1
            PolyID = Polygons(i).PoligonID
            ' A point outside the polygon's longitude or latitude range cannot be inside it, so
            ' the crossing counts are skipped. Points exactly on the box edge go on to the full
            ' test.
            If Xpos < Polygons(i).Xmin Then
                Continue For ' Go to the next 
            End If
            If Xpos > Polygons(i).Xmax Then
                Continue For ' Go to the next 
            End If
            If Ypos < Polygons(i).Ymin Then
                Continue For ' Go to the next 
            End If
            If Ypos > Polygons(i).Ymax Then
                Continue For ' Go to the next 
            End If
            ' We are in within the box enclosing the polygon, now check for point in polygon
            TRcount = 0
            TLcount = 0
            Bcount = 0
            Tcount = 0
            ' Now scan the array to find polylines belonging to this polygon
            For j = Polygons(i).StartIndex To Polygons(i).EndIndex
                ' loop thru the polylines
                isInside = False
                ' test if the line segment crosses the horizontal right pointing line of the pos investigated
                If PolyLines(j).Y2 > PolyLines(j).Y1 Then
                    ' A segment counts only when Ypos is at or above its lower end and below its
                    ' upper end. A vertex exactly at Ypos is therefore counted for just one of its
                    ' two segments. Horizontal segments, whose ends are equal, are never counted.
                    If Ypos >= PolyLines(j).Y1 And Ypos < PolyLines(j).Y2 Then isInside = True
                Else ' Y1 > Y2
                    If Ypos >= PolyLines(j).Y2 And Ypos < PolyLines(j).Y1 Then isInside = True
                End If
                If isInside Then
                    ' It is inside the poly, find out where it crosses the line
                    If PolyLines(j).X1 = PolyLines(j).X2 Then
                        ' A vertical segment crosses the horizontal line at its own X.
                        SCROSSLOC = PolyLines(j).X1
                    ElseIf PolyLines(j).m = 0 Then
                        SCROSSLOC = Xpos
                    Else
                        ' For a sloped segment X = (Y - c) / m: with m = 2 and c = 0, Ypos = 2
                        ' gives a crossing at X = 1.
                        SCROSSLOC = (Ypos - PolyLines(j).c) / (PolyLines(j).m) ' X = (Y - c)/m
                    End If
                    ' TRcount counts crossings left of the point, and TLcount those at or to its
                    ' right. For a square from (0,0) to (4,4) and the point (2,2), the left edge
                    ' adds 1 to TRcount and the right edge adds 1 to TLcount.
                    If SCROSSLOC < Xpos Then
                        TRcount = TRcount + 1
                    Else
                        TLcount = TLcount + 1
                    End If
                End If
            Next j
            ' Both counts must be odd. An even count on either side means the point is outside,
            ' and the next polygon is tried.
            If (TRcount Mod 2) = 0 Then Continue For ' No Crossing i.e outside
            If (TLcount Mod 2) = 0 Then Continue For ' No crossing i.e outside

            ' Repeat for the vertical lines
            For j = Polygons(i).StartIndex To Polygons(i).EndIndex
                ' loop thru the polylines
                isInside = False
                ' test if the line segment crosses the vertical top pointing line of the pos investigated
                If PolyLines(j).X2 > PolyLines(j).X1 Then
                    ' Same half-open test on X, so segments whose two X values are equal are never
                    ' counted here.
                    If Xpos >= PolyLines(j).X1 And Xpos < PolyLines(j).X2 Then isInside = True
                Else ' X1 > X2
                    If Xpos >= PolyLines(j).X2 And Xpos < PolyLines(j).X1 Then isInside = True
                End If
                If isInside Then
                    ' It is inside the poly, find out where it crosses the line
                    If PolyLines(j).X1 = PolyLines(j).X2 Then
                        Continue For
                    Else
                        ' Finds the height where the segment crosses the vertical line through the
                        ' point, Y = mX + c. For m = 2, c = 0 and Xpos = 1 it is 2.
                        TCROSSLOC = PolyLines(j).m * Xpos + PolyLines(j).c 'Y=mX +c
                    End If
                    ' Tcount counts crossings below the point, and Bcount those at or above it. In
                    ' the square example the edge at Y = 0 adds to Tcount and the edge at Y = 4
                    ' adds to Bcount.
                    If TCROSSLOC < Ypos Then
                        Tcount = Tcount + 1
                    Else
                        Bcount = Bcount + 1
                    End If
                End If
            Next j
            ' The point is accepted only when all four counts are odd.
            If (Tcount Mod 2) = 0 Then Continue For ' No Crossing i.e outside
            If (Bcount Mod 2) = 0 Then Continue For ' No crossing i.e outside
            ' PoligonID holds the ZoneID, so a zone whose ID is 0 cannot be told apart from no
            ' match.
            ZoneNo = PolyID
            Exit For
        Next i
        GetZoneNo = ZoneNo

    End Function

    ''' <summary>
    ''' Returns DefaultVal from the first Defaults row whose Header matches, or "" when there is
    ''' none. Quotes in Header are doubled before they go into the SQL literal.
    ''' </summary>
    Public Function GetWorkGroupDefault(ByVal Header As String) As String
        Dim TheDS As DataSet
        Dim sSQL As String

        GetWorkGroupDefault = ""
        sSQL = "Select * from Defaults Where (Header = '" & Replace(Header, "'", "''") & "');"
        TheDS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sSQL)
        If TheDS.Tables.Count > 0 Then
            If TheDS.Tables(0).Rows.Count > 0 Then
                GetWorkGroupDefault = TheDS.Tables(0).Rows(0)("DefaultVal")
            End If
        End If

    End Function
    ''' <summary>
    ''' Updates the first Defaults row for Header, or adds one when none exists, and then saves
    ''' through UpdateData with the same SELECT. Further rows with that Header are left as they
    ''' were.
    ''' </summary>
    Public Sub SetWorkGroupDefault(ByVal Header As String, ByVal DefaultVal As String)
        Dim TheDS As DataSet
        Dim sSQL As String
        Dim Row As DataRow
        Dim rc As Integer

        sSQL = "Select * from Defaults Where (Header = '" & Replace(Header, "'", "''") & "');"
        TheDS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sSQL)
        If TheDS.Tables.Count > 0 Then
            If TheDS.Tables(0).Rows.Count > 0 Then 'Then it exists
                TheDS.Tables(0).Rows(0)("DefaultVal") = DefaultVal
            Else ' Not existing yet in the defaults table
                Row = TheDS.Tables(0).NewRow
                Row("Header") = Header
                Row("DefaultVal") = DefaultVal
                TheDS.Tables(0).Rows.Add(Row)
            End If
            rc = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, sSQL, TheDS)
        End If
    End Sub

    ''' <summary>
    ''' Holidays are stored as whole day numbers, so the date is converted with ToOADate and Fix
    ''' drops the time of day: 40000.75 becomes 40000. Returns False when the query fails or no row
    ''' matches.
    ''' </summary>
    Public Function IsHoliday(ByVal Thedate As Date) As Boolean
        Dim DV As DataView
        Dim DateNumber As Integer
        Dim sSQL As String

        DateNumber = Fix(Thedate.ToOADate)
        IsHoliday = False
        DV = New DataView
        sSQL = "Select * From Holidays Where DateNumber = " & DateNumber.ToString & ";"
        If OpenRSreadOnly(DV, sSQL) Then
            If DV.Count > 0 Then IsHoliday = True
        End If

    End Function

    ''' <summary>
    ''' Loads the first table of a SELECT into DV, which the caller receives by reference. It
    ''' returns True even for zero rows, so callers still check Count. On any exception, including a
    ''' result with no tables, it shows the message, hands back an empty DataView and returns False.
    ''' </summary>
    Public Function OpenRSreadOnly(ByRef DV As DataView, ByVal SQL As String) As Boolean
        Dim RS As DataSet
        Dim e As Exception

        OpenRSreadOnly = False
        Try
            RS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)
            DV = New DataView(RS.Tables(0), "", "", DataViewRowState.CurrentRows)
            OpenRSreadOnly = True
        Catch e
            MsgBox(e.Message)
            DV = New DataView
        End Try
    End Function

    ''' <summary>
    ''' Returns the SMS template of the named job type, or "" when the query fails, no job type
    ''' matches or the value is null.
    ''' </summary>
    Public Function GetSMStemplate(ByVal JobType As String) As String
        Dim DV As DataView
        Dim sSQL As String

        GetSMStemplate = ""
        DV = New DataView
        sSQL = "Select SMStemplate From JobTypes Where (JobType = '" & Replace(JobType, "'", "''") & "');"
        If OpenRSreadOnly(DV, sSQL) AndAlso DV.Count > 0 Then
            If Not IsDBNull(DV(0)(0)) Then GetSMStemplate = DV(0)(0)
        End If
    End Function

    ''' <summary>
    ''' Same lookup as GetSMStemplate, for the Emailtemplate column.
    ''' </summary>
    Public Function GetEmailtemplate(ByVal JobType As String) As String
        Dim DV As DataView
        Dim sSQL As String


        GetEmailtemplate = ""
        DV = New DataView
        sSQL = "Select Emailtemplate From JobTypes Where (JobType = '" & Replace(JobType, "'", "''") & "');"
        If OpenRSreadOnly(DV, sSQL) AndAlso DV.Count > 0 Then
            If Not IsDBNull(DV(0)(0)) Then GetEmailtemplate = DV(0)(0)
        End If
    End Function

    ''' <summary>
    ''' Replaces each [Field] placeholder with the value GetFormattedValue finds for the job, and
    ''' returns the letter unchanged if the job query fails; TheLetter itself is not modified.
    ''' String.Replace changes every copy of a placeholder at once, so the scan then moves on to the
    ''' next "[".
    ''' </summary>
    Public Function ReplaceJobFields(ByRef TheLetter As String, ByVal JobNo As Integer) As String
        Dim DV As DataView
        Dim LenField As Integer
        Dim EndPos As Integer
        Dim FieldName, ValToInsert, tmpLetter, PreviousLetter As String
        Dim sSQL As String
        Dim Found As Boolean

        Found = False
        DV = New DataView

        PreviousLetter = TheLetter

        Try
            ' open the jobs table
            sSQL = "Select * From Jobs Where (JobNo = " & JobNo.ToString & ");"
            ' A JobNo with no row still returns True with an empty view. GetFormattedValue then
            ' cannot read row 0, and each placeholder becomes "...".
            If OpenRSreadOnly(DV, sSQL) Then
                LenField = 1
                Do While LenField > 0
                    ' search the letter for [F
                    LenField = InStr(LenField, PreviousLetter, "[", CompareMethod.Text)
                    If LenField > 0 Then ' Field found 
                        EndPos = InStr(LenField, PreviousLetter, "]", CompareMethod.Text)
                        If EndPos > LenField Then
                            FieldName = Mid(PreviousLetter, LenField + 1, EndPos - (LenField + 1))
                            ValToInsert = GetFormattedValue(DV, FieldName)
                            FieldName = "[" & FieldName & "]"
                            tmpLetter = PreviousLetter.Replace(FieldName, ValToInsert)
                            ' for looking for more fields..
                            LenField = LenField + Len(ValToInsert)
                            PreviousLetter = tmpLetter
                        Else
                            LenField = 0 ' Force exit only if they forgot the closing ]
                        End If
                    End If
                Loop
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' After an exception the text is returned with the placeholders filled in so far.
        ReplaceJobFields = PreviousLetter


    End Function

    ''' <summary>
    ''' Same placeholder scan as ReplaceJobFields, but against a row the caller has already loaded
    ''' into DV. No job query is made here, only the lookups GetFormattedValue may need.
    ''' </summary>
    Public Function ReplaceFields(ByVal Rstr As String, ByRef DV As DataView) As String
        Dim EndPos As Integer
        Dim FieldName, ValToInsert, tmpLetter, PreviousLetter As String
        Dim LenField As Integer

        PreviousLetter = Rstr

        LenField = 1
        Do While LenField > 0
            ' search the letter for [F
            LenField = InStr(LenField, PreviousLetter, "[", CompareMethod.Text)
            If LenField > 0 Then ' Field found 
                EndPos = InStr(LenField, PreviousLetter, "]", CompareMethod.Text)
                If EndPos > LenField Then
                    FieldName = Mid(PreviousLetter, LenField + 1, EndPos - (LenField + 1))
                    ValToInsert = GetFormattedValue(DV, FieldName)
                    FieldName = "[" & FieldName & "]"
                    tmpLetter = PreviousLetter.Replace(FieldName, ValToInsert)
                    ' for looking for more fields..
                    LenField = LenField + Len(ValToInsert)
                    PreviousLetter = tmpLetter
                Else
                    LenField = 0 ' Force exit only if they forgot the closing ]
                End If
            End If
        Loop

        ReplaceFields = PreviousLetter

    End Function

    ''' <summary>
    ''' Returns a job column as text for use as an external-function parameter. The name is matched
    ''' case-insensitively, and date columns come back as whole day numbers. When no usable column
    ''' value is found, the name is looked up as an InfoHeader of the job's type and read from
    ''' JobInfo.
    ''' </summary>
    Public Function GetFieldValue(ByVal JobNo As Integer, ByVal FieldName As String) As String
        Dim DV As DataView
        Dim FieldType As String
        Dim DateNumber As Integer
        Dim sSQL As String
        Dim Field As Integer
        Dim JobTypeID As Integer
        Dim JobInfo As String
        Dim DV1 As DataView
        Dim HeaderID As Integer
        Dim DateVal As Date
        Dim Found As Boolean

        DV = New DataView
        GetFieldValue = ""
        Found = False
        Field = 0
        sSQL = "Select * From Jobs Where (JobNo = " & JobNo.ToString & ");"
        If OpenRSreadOnly(DV, sSQL) Then
            Try
                ' First try the Jobs table
                For Field = 0 To DV.Table.Columns.Count - 1
                    If UCase(DV.Table.Columns(Field).ColumnName) = UCase(FieldName) Then
                        Exit For
                    End If
                Next
                ' If no column matched, Field ends at Columns.Count and this indexer throws, so
                ' control reaches the Catch with Found still False. A null value fails the
                ' conversion in the same way.
                FieldType = DV.Table.Columns(Field).DataType.ToString
                ' DataType.ToString gives the full type name, such as System.DateTime, which
                ' contains "Date".
                If FieldType.Contains("Date") Then
                    DateVal = DV(0)(FieldName)
                    ' Fix drops the time of day, so 40000.75 is returned as "40000".
                    DateNumber = Fix(DateVal.ToOADate)
                    GetFieldValue = DateNumber.ToString
                Else
                    GetFieldValue = DV(0)(FieldName)
                End If
                Found = True

            Catch ex As Exception
                'return empty line
            End Try
            If Not Found Then

                ' fields were not found in the jobs table so try the info field
                DV1 = New DataView
                ' Row 0 is read outside the Try here, so the job must exist and its JobInfo must
                ' not be null.
                JobTypeID = DV(0)("JobTypeID")
                JobInfo = DV(0)("JobInfo")
                sSQL = "SELECT HeaderID FROM JobTemplates"
                sSQL = sSQL & " WHERE (JobTypeID=" & JobTypeID.ToString & ")"
                sSQL = sSQL & "  AND (InfoHeader='" & Replace(FieldName, "'", "''") & "');"
                If OpenRSreadOnly(DV1, sSQL) Then
                    If DV1.Count > 0 Then
                        HeaderID = DV1(0)(0)
                        GetFieldValue = GetInfoVal(JobInfo, HeaderID)
                    Else
                        HeaderID = -1
                        ' A header that is in the template but has no item in JobInfo gives ""
                        ' through GetInfoVal instead.
                        GetFieldValue = "ERR_NOT FOUND"
                    End If
                End If
            End If

        End If
    End Function

    ''' <summary>
    ''' Puts the comma-separated values of ParameterList into an external function's SQL for
    ''' @Parameter1, @Parameter2 ... (a single value also for @Parameter), each with its quotes
    ''' doubled. Values go in from the last, so @Parameter1 does not spoil @Parameter10.
    ''' </summary>
    Public Function ReplaceParameters(ByVal SQL As String, ByVal ParameterList As String) As String
        Dim Parameters() As String = Split(ParameterList, ",")
        ' With one value, both "@Parameter1" and "@Parameter" are filled. "@Parameter1" must go
        ' first, because replacing "@Parameter" first would leave a stray "1". "WHERE
        ' id=@Parameter1" with "7" gives "WHERE id=7". An empty list splits into one empty value,
        ' which removes the placeholders.
        If UBound(Parameters) = 0 Then
            SQL = SQL.Replace("@Parameter1", Replace(Parameters(0), "'", "''"))
            Return SQL.Replace("@Parameter", Replace(Parameters(0), "'", "''"))
        End If
        For p As Integer = UBound(Parameters) To 0 Step -1
            SQL = SQL.Replace("@Parameter" & (p + 1).ToString, Replace(Parameters(p), "'", "''"))
        Next
        Return SQL
    End Function

    ''' <summary>
    ''' Runs a named external function's SELECT on its destination and returns the rows as
    ''' comma-separated text, each line ended by "&lt;br/&gt;" and a line break. A header line of
    ''' field names is written only for two or more fields. Date fields after the first column use
    ''' the short date format. On an exception a message box is shown and the text built so far is
    ''' returned.
    ''' </summary>
    Public Function GetFunctionString(ByVal FunctionName As String, ByVal ParameterList As String) As String
        Dim ConOpenLog As Boolean
        Dim DV As DataView
        Dim RS As New ADODB.Recordset
        Dim ParamCount As Integer
        Dim DisplayOut As String
        Dim sSQL As String
        Dim Field As Integer
        Dim tmpstring As String
        Dim tmpDate As Date
        Dim DataDestinationNo As Integer

        ' First get the function sqlstring
        GetFunctionString = ""
        DV = New DataView
        DisplayOut = ""
        tmpstring = ""
        Try
            sSQL = "Select SQLstring, DataDestNo From FunctionNames Where (FunctionName = '" & Replace(FunctionName, "'", "''") & "');"
            If OpenRSreadOnly(DV, sSQL) Then
                ' When no FunctionNames row matches, reading row 0 throws and the Catch ends the
                ' call.
                tmpstring = DV(0)(0)
                DataDestinationNo = DV(0)(1)
            End If

            ' This may close ConRemote and open another destination, which changes gDataDestNo for
            ' every later caller.
            If OpenDataDestination(DataDestinationNo) Then
                ' try replacing paramaters @Paramenter1 etc.
                sSQL = ReplaceParameters(tmpstring, ParameterList)
                RS.CursorType = CursorTypeEnum.adOpenForwardOnly
                RS.LockType = LockTypeEnum.adLockReadOnly

                RS.Open(sSQL, ConRemote)
                ' BOF is True right after Open only for an empty result, so no text is produced
                ' then.
                If RS.BOF <> True Then
                    If RS.Fields.Count > 1 Then
                        ' output the field names first
                        DisplayOut = RS.Fields(0).Name
                        For Field = 1 To RS.Fields.Count - 1
                            tmpstring = RS.Fields(Field).Name
                            DisplayOut = DisplayOut & "," & tmpstring
                        Next
                        DisplayOut = DisplayOut + "<br/>" & vbCrLf
                    End If
                    Do While RS.EOF <> True
                        ' The first column is always written with ToString, even when it holds a
                        ' date.
                        DisplayOut = DisplayOut & RS.Fields(0).Value.ToString
                        For Field = 1 To RS.Fields.Count - 1
                            If (RS.Fields(Field).Type = DataTypeEnum.adDate) Then
                                tmpDate = RS.Fields(Field).Value
                                DisplayOut = DisplayOut & "," & tmpDate.ToShortDateString
                            Else
                                DisplayOut = DisplayOut & "," & RS.Fields(Field).Value.ToString
                            End If
                        Next
                        DisplayOut = DisplayOut + "<br/>" & vbCrLf
                        RS.MoveNext()
                    Loop
                End If
                RS.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        GetFunctionString = DisplayOut
    End Function

    ''' <summary>
    ''' Resolves one placeholder of the form Field, "Field, format" or "Function(Field), format"
    ''' against row 0 of DV. A job column is tried first, then a JobInfo item found through
    ''' JobTemplates. If neither yields a value, the result stays "...". With a function, the value
    ''' is passed to GetExternalFunction and the format applies to the function's result instead.
    ''' </summary>
    Public Function GetFormattedValue(ByRef DV As DataView, ByVal FieldName As String) As String
        Dim TheVal As String = "..."
        Dim FormatHow As String = ""
        Dim FunctionUsed As Boolean = False
        Dim FunctionName As String = ""
        Dim OK As Boolean = False

        Dim HeaderID As Integer
        Dim JobTypeID As Integer
        Dim JobInfo As String
        Dim sSQL As String

        Dim FieldOnly As String = ""
        Dim DV1 As DataView
        Dim p As Integer
        Dim pp As Integer
        Dim SingleVal As Double
        Dim Formula As String ' Format string could include first a function of form FunctionName (ParamName| ParamVal, ParamName | ParamVal ...)|Format
        Try


            ' Only the first comma splits, so the format may itself contain commas: "Amount,
            ' #,##0" gives the field "Amount" and the format "#,##0".
            If FieldName.Contains(",") Then
                p = InStr(1, FieldName, ",", CompareMethod.Text)
                FormatHow = Trim(Mid(FieldName, p + 1))
                FieldOnly = Trim(Mid(FieldName, 1, p - 1))
            Else
                FieldOnly = FieldName
                FormatHow = ""
            End If

            If FieldOnly.Contains("(") Then
                ' For "SumUnits(Premise)" the "(" is at 9 and the ")" at 17, so the function name
                ' is "SumUnits" and the field is "Premise". Without a closing bracket the text
                ' stays a plain field name.
                p = InStr(1, FieldOnly, "(", CompareMethod.Text)
                pp = InStr(p, FieldOnly, ")", CompareMethod.Text) ' 9 to 13
                If pp > p Then
                    FunctionUsed = True
                    FunctionName = Trim(Mid(FieldOnly, 1, p - 1)) ' from 1 to 8
                    Formula = Trim(Mid(FieldOnly, p + 1, pp - (p + 1))) ' from 9 to 13
                    FieldOnly = Formula
                Else
                    FunctionUsed = False
                End If

            End If

            If FunctionUsed Then
                ' With a function the raw value is kept unformatted, because FormatHow is applied
                ' to the function's result.
                TheVal = DV(0)(FieldOnly)
            ElseIf (FormatHow <> "") Then
                ' Uses Format with the column value, so 12.5 with "0.00" gives "12.50".
                TheVal = Format(DV(0)(FieldOnly), FormatHow)
            Else
                TheVal = DV(0)(FieldOnly)
            End If
            OK = True
        Catch ex As Exception
            'Continue
        End Try

        ' Reached when the column is missing, row 0 does not exist or the value cannot be
        ' converted, for instance a null.
        If Not OK Then
            ' It didn't work to get the field from the open job, lets see if it's a InfoField
            Try

                DV1 = New DataView
                JobTypeID = DV(0)("JobTypeID")
                JobInfo = DV(0)("JobInfo")
                sSQL = "SELECT HeaderID FROM JobTemplates"
                sSQL = sSQL & " WHERE (JobTypeID=" & JobTypeID.ToString & ")"
                sSQL = sSQL & "  AND (InfoHeader='" & Replace(FieldOnly, "'", "''") & "');"
                If OpenRSreadOnly(DV1, sSQL) Then
                    ' If the template has no such header, DV1(0) throws, the Catch swallows it and
                    ' TheVal keeps its earlier text.
                    HeaderID = DV1(0)(0)
                    TheVal = GetInfoVal(JobInfo, HeaderID)
                End If
                If Not FunctionUsed Then
                    If FormatHow <> "" Then
                        ' JobInfo values are text, so only values that Val reads as nonzero are
                        ' formatted. "12.5" with "0.00" gives "12.50", while "0" or "abc" is kept
                        ' as written.
                        SingleVal = Val(TheVal)
                        If SingleVal <> 0 Then
                            TheVal = Format(SingleVal, FormatHow)
                        End If
                    End If
                End If
            Catch ex As Exception
            End Try

        End If
        If FunctionUsed Then
            ' The value becomes the parameter list, so a value containing commas fills several
            ' @Parameter placeholders. An unresolved "..." is passed on as is.
            TheVal = GetExternalFunction(FunctionName, TheVal, FormatHow)
        End If
        GetFormattedValue = TheVal
    End Function

    ''' <summary>
    ''' Makes the destination with the given number current, reading its details from
    ''' DataDestinations. Types above 0 are databases opened through ConRemote; types 1, 2 and 3 are
    ''' handled, and any other positive type leaves an unopened connection and returns False. Types
    ''' 0 or below are folders that must exist. Progress text goes to frmMDI.lblMsg.
    ''' </summary>
    Public Function OpenDataDestination(ByVal DataDestNo As Integer) As Boolean
        ' Note, this function opens a data destination readonly. It becomes the ConRemote thats open.
        ' After all you'll never execute a command against the data destination.
        Dim sSQL As String
        Dim filter As String
        Dim DStype As Integer
        Dim DS As DataSet
        Dim DV As DataView
        Dim Msg As String
        Dim rtnConStr As String
        Dim DataBasepath As String
        Dim Server As String
        Dim DBName As String
        Dim UserName As String
        Dim Password As String
        Dim e As Exception

        OpenDataDestination = False
        Try
            ' A repeat request returns True without checking that ConRemote is still open or that
            ' the folder still exists.
            If gDataDestNo = DataDestNo Then
                OpenDataDestination = True
            Else
                ' Trying another destination replaces the connection and the file flag of the one
                ' open, so that one is opened again when it is next asked for.
                gDataDestNo = 0
                filter = "DataDestNo = " & DataDestNo.ToString
                DS = New DataSet
                sSQL = "SELECT DataDestNo, DataDestName, DataDestTypeID, Filepath, Servername, Databasename, Username, Password FROM DataDestinations;"
                DS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sSQL)
                ' Reads all destinations and picks the wanted one with a local RowFilter.
                DV = New DataView(DS.Tables(0), filter, "", DataViewRowState.CurrentRows)
                If DV.Count > 0 Then
                    DStype = DV(0)("DataDestTypeID")
                    If DStype > 0 Then
                        ' This is either SQL server, Access or MySql
                        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                        frmMDI.lblMsg.Text = "Attempting to open database... Please wait"
                        System.Windows.Forms.Application.DoEvents()
                        Server = DV(0)("ServerName")
                        DBName = DV(0)("Databasename")
                        UserName = DV(0)("Username")
                        Password = DV(0)("Password")
                        gDataDestIsFile = False

                        ' A connection is replaced only when it is open; an existing closed one is
                        ' reused as it is.
                        If ConRemote Is Nothing Then
                            ConRemote = New ADODB.Connection
                        ElseIf ConRemote.State = ADODB.ObjectStateEnum.adStateOpen Then
                            ConRemote.Close()
                            ConRemote = New ADODB.Connection
                        End If

                        Select Case DStype
                            Case 1 ' SQL connection
                                Msg = "Provider=SQLOLEDB;" &
                                                     "SERVER=" & Server & "" &
                                                     ";DATABASE=" & DBName & "" &
                                                    ";UID=" & UserName & "" &
                                                    ";pwd=" & Password & ";"
                                With ConRemote
                                    .ConnectionString = Msg
                                    ' ADO timeouts are in seconds, so an unreachable server fails
                                    ' after about 10 seconds and ends in the Catch.
                                    .ConnectionTimeout = 10
                                    .Open()
                                End With
                            Case 2 ' Microsoft Access - with path and the data destinaions file name in the DBname
                                ConRemote.Provider = "Microsoft.Jet.OLEDB.4.0"
                                ConRemote.Open(DBName)
                            Case 3 ' MySql with parameters as for SQL connection above
                                Msg = "DRIVER={MySQL ODBC 3.51 Driver};" &
                                    "SERVER=" & Server & "" &
                                                     ";DATABASE=" & DBName & "" &
                                                    ";UID=" & UserName & "" &
                                                    ";PWD=" & Password & "" &
                                                    "; OPTION=3"

                                With ConRemote
                                    .ConnectionString = Msg
                                    .ConnectionTimeout = 10
                                    .Open()
                                End With

                        End Select
                        ' Success depends on the connection reaching the open state. A failed Open
                        ' throws and is reported by the Catch instead.
                        If ConRemote.State = ADODB.ObjectStateEnum.adStateOpen Then
                            frmMDI.lblMsg.Text = DBName & " opened."
                            OpenDataDestination = True
                        End If
                    Else
                        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                        frmMDI.lblMsg.Text = "Attempting to find path... Please wait"
                        System.Windows.Forms.Application.DoEvents()
                        DataBasepath = DV(0)("Filepath")
                        If System.IO.Directory.Exists(DataBasepath) Then
                            OpenDataDestination = True
                            gDataDestIsFile = True
                            ' A trailing backslash is removed and the status label shows a
                            ' reminder, but the destination still counts as opened: "D:\Out\"
                            ' becomes "D:\Out".
                            If DataBasepath.EndsWith("\") Then
                                Msg = "Paths must be defined without the last '\' character."
                                gDataDestPath = Mid(DataBasepath, 1, Len(DataBasepath) - 1)
                            Else
                                Msg = DataBasepath & " found OK."
                                gDataDestPath = DataBasepath
                            End If
                        Else
                            Msg = DataBasepath & " NOT found."
                        End If
                        frmMDI.lblMsg.Text = Msg
                    End If

                Else
                    Msg = "Data destination " & DataDestNo.ToString & " does not exist."
                    MsgBox(Msg)
                End If
            End If
        Catch e
            MsgBox(e.Message)


        End Try
        ' Runs after the Try on every path, so the wait cursor is reset even after an error.
        System.Windows.Forms.Cursor.Current = Cursors.Default
        If OpenDataDestination Then
            ' Only a successful open is recorded. After a failure gDataDestNo stays 0, so the next
            ' request tries again.
            gDataDestNo = DataDestNo
        End If
    End Function
    ''' <summary>
    ''' Runs a named external function's statement on its destination. Returns True when the
    ''' statement was executed or skipped as a SELECT. A failed open or any exception shows a
    ''' message and returns False, and ExportCancelled uses that result to decide whether a job is
    ''' retried.
    ''' </summary>
    Public Function ExecuteExternal(ByVal FunctionName As String, ByVal ParameterList As String) As Boolean
        Dim ParamCount As Integer
        Dim DisplayOut As String
        Dim sSQL As String
        Dim i As Integer
        Dim DataDestinationNo As Integer
        Dim DV As DataView
        Dim RS As New ADODB.Recordset

        ' First get the function sqlstring
        DV = New DataView
        sSQL = ""
        DisplayOut = ""
        Try
            sSQL = "Select SQLstring, DataDestNo From FunctionNames Where (FunctionName = '" & Replace(FunctionName, "'", "''") & "');"
            If OpenRSreadOnly(DV, sSQL) Then
                DisplayOut = DV(0)(0)
                DataDestinationNo = DV(0)(1)
            End If

            If OpenDataDestination(DataDestinationNo) Then
                ' If not test if sql select or other SQL update return parameters
                ' try replacing paramaters @Paramenter1 etc.
                sSQL = DisplayOut
                ' A SELECT is not run but still reports success, so export rules pointing at query
                ' functions do not hold their jobs back for retry.
                If UCase(sSQL).StartsWith("SELECT") Then
                    ' This is a select statement so no purpose in running this here
                Else
                    ' Placeholders are filled only when a list is given. With an empty list the
                    ' statement runs with its @Parameter text unchanged.
                    If Trim(ParameterList) <> "" Then sSQL = ReplaceParameters(sSQL, ParameterList)
                    ConRemote.Execute(sSQL)
                End If
                ExecuteExternal = True
            Else
                sSQL = "Cannot open the data destination for the external function " & FunctionName
                MsgBox(sSQL)
            End If
        Catch ex As Exception
            ' The message includes the statement after parameter substitution.
            DisplayOut = "Error executing external function " + FunctionName + " with paramaters '" + ParameterList + "':"
            DisplayOut = DisplayOut & vbCrLf & sSQL
            DisplayOut = DisplayOut & vbCrLf & ex.Message
            MsgBox(DisplayOut)
        End Try

    End Function

    ''' <summary>
    ''' Builds the JobInfo text for a job of NextJobTypeID from one of FromJobTypeID, keeping only
    ''' label items (InputboxType "L"). Each label is matched by InfoHeader text among the next
    ''' type's label templates. A missing label is added as a new template row numbered after the
    ''' highest existing HeaderID, and new rows are saved at the end. Items of other input types are
    ''' dropped.
    ''' </summary>
    Public Function TransferLabels(ByVal FromJobTypeID As Integer, ByVal NextJobTypeID As Integer, ByVal JobInfo As String) As String
        Dim InfoArr() As String
        Dim DSNew As DataSet
        Dim DSnext As DataSet
        Dim DVnew As DataView
        Dim DVnext As DataView
        Dim rowx As DataRow
        Dim i As Integer
        Dim j As Integer
        Dim filter As String
        Dim HeaderID As Integer
        Dim MaxHeaderID As Integer
        Dim Equals As Integer
        Dim InfoVal As String
        Dim InfoHeader As String
        Dim NewHeaderID As Integer
        Dim sSQL As String
        Dim AddedRecord As Boolean


        MaxHeaderID = 0
        AddedRecord = False
        TransferLabels = ""
        sSQL = "SELECT JobTypeID, HeaderID, InfoHeader, PageNo, RankNo, InputboxType"
        sSQL = sSQL & " FROM JobTemplates WHERE (JobTypeID=" & FromJobTypeID.ToString & ");"
        DSNew = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sSQL)
        ' Sorting by HeaderID puts the highest number in the last row of DVnext, which is read
        ' below.
        DVnew = New DataView(DSNew.Tables(0), "", "HeaderID", DataViewRowState.CurrentRows)

        sSQL = "SELECT JobTypeID, HeaderID, InfoHeader, PageNo, RankNo, InputboxType"
        sSQL = sSQL & " FROM JobTemplates WHERE (JobTypeID=" & NextJobTypeID.ToString & ");"
        DSnext = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sSQL)
        DVnext = New DataView(DSnext.Tables(0), "", "HeaderID", DataViewRowState.CurrentRows)

        If DVnext.Count > 0 Then
            ' With headers 1 to 6 in the next type, the first new label gets 7 and the second 8.
            ' An empty template set starts at 1.
            MaxHeaderID = DVnext(DVnext.Count - 1)("HeaderID")
        End If

        InfoArr = Split(JobInfo, "|") ' Split the JobInfo into TemplateNo=Response items
        ' Same item rule as GetInfoVal: the text after the last "|" is not read.
        For j = 0 To UBound(InfoArr) - 1
            Equals = InStr(1, InfoArr(j), "=", CompareMethod.Text)
            If Equals > 1 Then
                HeaderID = Val(Mid(InfoArr(j), 1, Equals - 1))
                InfoVal = Mid(InfoArr(j), Equals + 1) ' From the first char after the = for ward

                filter = "HeaderID = " & HeaderID.ToString
                DVnew.RowFilter = filter
                If DVnew.Count > 0 Then
                    ' Items whose HeaderID is unknown to the source template, and items that are
                    ' not labels, are left out of the result.
                    If DVnew(0)("InputboxType") = "L" Then
                        InfoHeader = DVnew(0)("InfoHeader")
                        filter = "(InfoHeader = '" & Replace(InfoHeader, "'", "''") & "') AND (InputboxType = 'L')"
                        DVnext.RowFilter = filter
                        ' Rows added to DSnext appear in DVnext because the view shows current
                        ' rows. A second item with the same header text therefore reuses the
                        ' number just created.
                        If DVnext.Count < 1 Then
                            MaxHeaderID = MaxHeaderID + 1
                            rowx = DSnext.Tables(0).NewRow()
                            rowx("JobTypeID") = NextJobTypeID
                            rowx("HeaderID") = MaxHeaderID
                            rowx("InfoHeader") = InfoHeader
                            rowx("PageNo") = 0
                            rowx("RankNo") = 0
                            rowx("InputboxType") = "L"
                            DSnext.Tables(0).Rows.Add(rowx)
                            NewHeaderID = MaxHeaderID
                            AddedRecord = True
                        Else
                            NewHeaderID = DVnext(0)("HeaderID")
                        End If
                        ' Each item is written with a trailing "|", the form GetInfoVal expects.
                        TransferLabels = TransferLabels & NewHeaderID.ToString & "=" & InfoVal & "|"

                    End If
                End If
            End If
        Next
        If AddedRecord Then
            ' sSQL still holds the SELECT for the next job type, whose rows DSnext contains.
            i = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, sSQL, DSnext)
        End If


    End Function

    ''' <summary>
    ''' Returns the result of the first "|"-separated item whose condition holds for DR, or "" when
    ''' none does. Each item is condition;result, where the condition is col=value, col&gt;value,
    ''' col&lt;value, col~value (contains) or a bare column number meaning greater than 0. An item
    ''' without a condition always holds. For "2&gt;0;Assigned|Open", a row with 3 in column 2 gives
    ''' "Assigned", and one with 0 gives "Open".
    ''' </summary>
    Public Function ParseFormula(ByVal FormulaList As String, ByVal DR As DataRow) As String
        ' ** This function checks the formula list and returns function based on the evaluation of the DR row
        ' ** If the FormulaList looks like this;2;>0;Assigned;1;>1;Inprogress, "
        ' ** then if the value in the 2nd column of DR is greater than 0, then the function Assigned() will be called.
        Dim Formulae() As String
        Dim Gofwd As Boolean
        Dim MixVal As String
        Dim ColNo As Integer
        Dim CompStr As String
        Dim CompVal As String
        Dim CompOp As String
        Dim ColVal As String
        Dim ColIndex As Integer
        Dim InstIndex As Integer
        Dim f As Integer

        ParseFormula = ""
        ' Now loop through the formulae and stop at the first where this formula not is true
        Formulae = Split(FormulaList, "|")

        For f = 0 To UBound(Formulae)
            ' if no formula return the function. In that Case there is no criteria.
            InstIndex = InStr(1, Formulae(f), ";", CompareMethod.Text)
            ' A ";" in first position also counts as no condition, since InstIndex must exceed 1,
            ' and the whole item, ";" included, becomes the result.
            If InstIndex > 1 Then
                CompStr = Trim(Mid(Formulae(f), 1, InstIndex - 1))
                If Len(Formulae(f)) > InstIndex Then
                    MixVal = Trim(Mid(Formulae(f), InstIndex + 1))
                Else
                    MixVal = ""
                End If
                ' The operators are tested in this order, so "2>=5" is read as an "=" test of
                ' column Val("2>") = 2 against "5".
                If CompStr.Contains("=") Then
                    CompOp = "="
                    ColIndex = InStr(1, CompStr, "=", CompareMethod.Text)
                ElseIf CompStr.Contains(">") Then
                    CompOp = ">"
                    ColIndex = InStr(1, CompStr, ">", CompareMethod.Text)
                ElseIf CompStr.Contains("<") Then
                    CompOp = "<"
                    ColIndex = InStr(1, CompStr, "<", CompareMethod.Text)
                ElseIf CompStr.Contains("~") Then
                    CompOp = "~"
                    ColIndex = InStr(1, CompStr, "~", CompareMethod.Text)
                Else
                    ' A bare number, such as "4;Done", tests column 4 for a value above 0.
                    CompOp = ">"
                    ColIndex = 0
                    CompVal = "0"
                    ColNo = Val(CompStr)
                End If
            Else
                ' With no condition, ColNo -1 skips reading the row, and the empty operator
                ' reaches Case Else, which always holds.
                ColNo = -1
                ColIndex = 0
                CompOp = ""
                CompVal = ""
                CompStr = ""
                MixVal = Trim(Formulae(f))
            End If
            If ColIndex > 0 Then
                ColNo = Val(Mid(CompStr, 1, ColIndex - 1))
                CompVal = Trim(Mid(CompStr, ColIndex + 1))
            End If

            If ColNo >= 0 Then
                ' ColNo is a zero-based column index. An index outside DR raises an exception to
                ' the caller, because nothing here catches it.
                ColVal = DR(ColNo).ToString
            Else
                ColVal = ""
            End If

            Gofwd = False
            Select Case CompOp
                Case "="
                    ' "=" and "~" compare upper-cased text, so case is ignored. ">" and "<"
                    ' compare Val results, where non-numeric text is 0.
                    If UCase(ColVal) = UCase(CompVal) Then
                        Gofwd = True
                    End If
                Case ">"
                    If Val(ColVal) > Val(CompVal) Then
                        Gofwd = True
                    End If
                Case "<"
                    If Val(ColVal) < Val(CompVal) Then
                        Gofwd = True
                    End If
                Case "~"
                    If UCase(ColVal).Contains(UCase(CompVal)) Then
                        Gofwd = True
                    End If
                Case Else
                    Gofwd = True
            End Select

            If Gofwd Then
                ' The comparison was true so do the function
                If MixVal.Contains("(") Then
                    ParseFormula = GetDerivedFunction(MixVal, DR) ' function and parameters
                Else
                    ParseFormula = MixVal ' just the Field name
                End If
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Evaluates Name(p1,p2,...) for a row. Each parameter is a column number of DR or a literal in
    ''' round brackets, and the values are joined with commas. With no name the joined text is
    ''' returned; otherwise it goes to GetExternalFunction with no format. Text without "(" is
    ''' treated as a function name with no parameters.
    ''' </summary>
    Public Function GetDerivedFunction(ByVal Formula As String, ByVal DR As DataRow) As String
        Dim FunctionName As String
        Dim colNo As Integer
        Dim FxLoc As Integer
        Dim ParamList As String
        Dim FunctionBody As String
        Dim Parameters() As String
        Dim i As Integer

        GetDerivedFunction = ""
        FunctionBody = ""


        FxLoc = InStr(1, Formula, "(")
        If FxLoc > 0 Then
            ' We have a formula/function
            If FxLoc > 1 Then
                FunctionName = Trim(Mid(Formula, 1, FxLoc - 1))
            Else
                FunctionName = ""
            End If
            ' The rest still ends with ")", which is removed below; "Name()" leaves only ")" and
            ' so gives no parameters. For "Units(3,(kg))" with "12" in column 3, the list becomes
            ' "3,(kg)" and the body "12,kg".
            ParamList = Trim(Mid(Formula, FxLoc + 1))
            If Len(ParamList) > 1 Then
                ' Strip the last bracket
                ParamList = Mid(ParamList, 1, Len(ParamList) - 1)
                ' split the name values
                Parameters = Split(ParamList, ",")
                ' The First parameter must just be followed directly by the colNo
                If Parameters(0).StartsWith("(") Then
                    FunctionBody = Mid(Parameters(0), 2, Len(Parameters(0)) - 2)
                Else
                    colNo = Val(Parameters(0))
                    ' Val gives 0 for a non-numeric parameter, so such a parameter reads column 0.
                    FunctionBody = DR(colNo).ToString
                End If

                For i = 1 To UBound(Parameters) ' there must be at least 2 parameters but they may be ###
                    If Parameters(i).StartsWith("(") Then
                        FunctionBody = FunctionBody & "," & Mid(Parameters(i), 2, Len(Parameters(i)) - 2)
                    Else
                        colNo = Val(Parameters(i))
                        FunctionBody = FunctionBody & "," & DR(colNo).ToString
                    End If

                Next 'i

            End If
        Else ' Not formula, but could be that they did not enter the brackets
            FunctionName = Trim(Formula)
        End If
        ' An empty name, as in "(2,(x))", returns the joined values directly.
        If FunctionName = "" Then
            GetDerivedFunction = FunctionBody
        Else
            GetDerivedFunction = GetExternalFunction(FunctionName, FunctionBody, "")
        End If
    End Function

    ''' <summary>
    ''' Looks up the function's SQL and destination in FunctionNames, fills in the parameters and
    ''' returns the rows as text separated by "&lt;br /&gt;" and a line break. A single-column
    ''' result is formatted with FormatHow; wider results give "Name=value, Name=value" per row. An
    ''' empty result gives "". On an exception a message box is shown and the text built so far is
    ''' returned.
    ''' </summary>
    Public Function GetExternalFunction(ByVal FunctionName As String, ByVal ParameterList As String, ByVal FormatHow As String) As String
        ' Note that a function may in fact be written in the FunctionName field as a reference to an already existing stored procecedure.
        ' in that case all the parameters must be enclosed in Round brackets and separated by commas i.e ( @par1, @par2, etc)
        ' EXAMPLE  Select sum(valueunits) FROM viewCertifications WHERE premise=(@Parameter1)
        ' The system will then replace @Parameter1 with the first value in the paramlist as found in the job info etc.
        Dim ConOpenLog As Boolean
        Dim DV As DataView
        Dim RS As New ADODB.Recordset
        Dim ParamCount As Integer
        Dim sSQL As String
        Dim DisplayOut As String
        Dim Field As Integer
        Dim tmpstring As String
        Dim tmpDate As Date
        Dim ParamNo As Integer
        Dim DataDestinationNo As Integer

        ' First get the function sqlstring
        GetExternalFunction = ""
        DV = New DataView
        sSQL = ""
        DisplayOut = ""
        tmpstring = ""
        Try
            sSQL = "Select SQLstring, DataDestNo From FunctionNames Where (FunctionName = '" & Replace(FunctionName, "'", "''") & "');"
            If OpenRSreadOnly(DV, sSQL) Then
                tmpstring = DV(0)(0)
                DataDestinationNo = DV(0)(1)
            End If

            ' Opening may switch ConRemote to another destination, which changes gDataDestNo for
            ' later callers.
            If OpenDataDestination(DataDestinationNo) Then
                ' try replacing paramaters @Paramenter1 etc.
                sSQL = tmpstring
                If Trim(ParameterList) <> "" Then sSQL = ReplaceParameters(sSQL, ParameterList)
                RS.CursorType = CursorTypeEnum.adOpenForwardOnly
                RS.LockType = LockTypeEnum.adLockReadOnly
                RS.Open(sSQL, ConRemote)
                ParamNo = 0
                GetExternalFunction = ""

                Do While RS.EOF <> True
                    ' The separator goes before every row but the first, so a single row yields no
                    ' line break.
                    If ParamNo > 0 Then
                        GetExternalFunction = GetExternalFunction & "<br />" & vbCrLf
                    End If
                    If RS.Fields.Count < 2 Then
                        ' FormatHow applies only here; rows with several columns use plain
                        ' ToString values.
                        GetExternalFunction = GetExternalFunction & Format(RS.Fields(0).Value, FormatHow)
                    Else
                        GetExternalFunction = GetExternalFunction & RS.Fields(0).Name & "=" & RS.Fields(0).Value.ToString
                        For Field = 1 To RS.Fields.Count - 1
                            GetExternalFunction = GetExternalFunction & ", " & RS.Fields(Field).Name & "=" & RS.Fields(Field).Value.ToString
                        Next
                    End If
                    RS.MoveNext()
                    ParamNo = ParamNo + 1
                Loop
                RS.Close()
            Else
                sSQL = "Cannot open the data destination for the external function " & FunctionName
                MsgBox(sSQL)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' True when any MDI child of frmMDI has this Name. Forms not opened as MDI children are not
    ''' seen.
    ''' </summary>
    Public Function FormIsOpen(ByVal FormName As String) As Boolean
        ' This procesure checks whether the form with name FormName is open or not.
        Dim i As Integer

        FormIsOpen = False
        For i = 0 To frmMDI.MdiChildren.Count - 1
            If (frmMDI.MdiChildren(i).Name = FormName) Then
                FormIsOpen = True
                Exit For
            End If

        Next
    End Function
    ''' <summary>
    ''' Swaps both quote marks for "_" and both slash characters for "-", so "a'b/c" becomes
    ''' "a_b-c"; all other characters are kept.
    ''' </summary>
    Public Function RemoveFunnies(ByVal Msg As String) As String
        ' This function removes the funny XML replacing characters leaving just enough to fool the Adodb processes not to use the XML doc as datasource.
        Dim newmsg As String

        newmsg = Msg.Replace("""", "_")
        newmsg = newmsg.Replace("'", "_")
        newmsg = newmsg.Replace("/", "-")
        newmsg = newmsg.Replace("\", "-")
        RemoveFunnies = newmsg
    End Function

    ''' <summary>
    ''' Marks jobs for synchronisation in two updates sent through ExecuteXML. Both are limited to
    ''' assigned jobs whose ReqDate is below a cut-off day number. The cut-off is today's day number
    ''' plus 1, or plus 3 when IsAccess is False: for day 45000 it is 45001 or 45003.
    ''' </summary>
    Public Sub SetSyncFlags()
        Dim TargetDate As Integer
        Dim sSQL As String

        TargetDate = CInt(Fix(Today.ToOADate))

        TargetDate = TargetDate + 1 ' The next day because normal clocks may be 24 hours out
        If Not IsAccess Then TargetDate = TargetDate + 2 ' Two days extra if sql server was used.

        ' AssignedTo <> '' leaves out empty values and, under SQL comparison rules, null ones too.
        sSQL = "Update Jobs SET SyncFlag = 1 where (SyncFlag is null)"
        sSQL = sSQL & " AND (ReqDate < " & TargetDate.ToString & ") AND (Jobs.AssignedTo <> '');"

        ExecuteXML(sSQL)

        ' The New jobs must not get synch flags until they are assign to workgroups.
        sSQL = "Update Jobs Set SyncFlag = 1 Where (JobStatus = 'New') AND (SyncFlag = 0) AND (Jobs.AssignedTo <> '')"
        ' This second update picks New jobs whose SyncFlag is 0, which the first update skips
        ' because it only takes null flags.
        sSQL = sSQL & " AND (ReqDate < " & TargetDate.ToString & ");"

        ExecuteXML(sSQL)

    End Sub

    Public Structure MapRequest
        Dim Zoomlevel As Integer
        Dim NorthCount As Integer
        Dim EastCount As Integer
        Dim Filename As String
        Dim ColNo As Integer
        Dim RowNo As Integer
        Dim IsPending As Boolean
    End Structure

    ''' <summary>
    ''' Holds the bounding box and segment range of one zone: PoligonID is the ZoneID, X is
    ''' longitude and Y is latitude. StartIndex and EndIndex are the inclusive range of this zone's
    ''' entries in PolyLines, set by LoadPolyLines.
    ''' </summary>
    Public Structure PolygonExtremes
        Dim PoligonID As Integer
        Dim VerticeCount As Integer
        Dim Xmin As Double
        Dim Ymin As Double
        Dim Xmax As Double
        Dim Ymax As Double
        Dim StartIndex As Integer
        Dim EndIndex As Integer
    End Structure

    ''' <summary>
    ''' Edge from (X1,Y1) to (X2,Y2) with the line Y = mX + c. Vertical edges keep m and c at 0.
    ''' </summary>
    Public Structure PolyLine
        Dim PoligonID As Long
        Dim X1 As Double
        Dim Y1 As Double
        Dim X2 As Double
        Dim Y2 As Double
        Dim m As Double
        Dim c As Double
    End Structure

    ''' <summary>
    ''' Maps an ADODB field type to a .NET type. adNumeric maps to Int32 like adInteger, and every
    ''' type not listed, including the text types, maps to String.
    ''' </summary>
    Public Function ToSystemType(ByVal AdodbType As ADODB.DataTypeEnum) As Type
        Select Case AdodbType
            Case ADODB.DataTypeEnum.adDate _
            , ADODB.DataTypeEnum.adDBDate _
            , ADODB.DataTypeEnum.adDBTime _
            , ADODB.DataTypeEnum.adDBTimeStamp
                Return Type.GetType("System.DateTime")
            Case ADODB.DataTypeEnum.adDecimal _
            , ADODB.DataTypeEnum.adCurrency
                Return Type.GetType("System.Decimal")
            Case ADODB.DataTypeEnum.adInteger
                Return Type.GetType("System.Int32")
            Case ADODB.DataTypeEnum.adBinary
                Return Type.GetType("System.Byte[]")
            Case ADODB.DataTypeEnum.adBoolean
                Return Type.GetType("System.Boolean")
            Case ADODB.DataTypeEnum.adDouble
                Return Type.GetType("System.Double")
            Case ADODB.DataTypeEnum.adNumeric
                Return Type.GetType("System.Int32")
            Case ADODB.DataTypeEnum.adSingle
                Return Type.GetType("System.Single")
            Case ADODB.DataTypeEnum.adTinyInt
                Return Type.GetType("System.Byte")
            Case Else
                Return Type.GetType("System.String")
        End Select
    End Function

End Module
