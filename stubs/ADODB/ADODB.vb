' Stand-in for the ADODB interop library, which can't be had here. It holds only the members
' that FlowBackOffice calls and hands the work on to System.Data.Odbc. An ODBC connection string
' (DRIVER={...}) opens through unixODBC; the OLE DB providers (SQLOLEDB for SQL Server,
' Microsoft.Jet.OLEDB.4.0 for Access) have no engine here, so Open raises an error saying so.
Imports System.Data.Odbc

Public Enum CursorTypeEnum
    adOpenForwardOnly = 0
End Enum

Public Enum LockTypeEnum
    adLockReadOnly = 1
End Enum

Public Enum ObjectStateEnum
    adStateClosed = 0
    adStateOpen = 1
End Enum

Public Enum DataTypeEnum
    adInteger = 3
    adSingle = 4
    adDouble = 5
    adCurrency = 6
    adDate = 7
    adBoolean = 11
    adDecimal = 14
    adTinyInt = 16
    adBinary = 128
    adNumeric = 131
    adDBDate = 133
    adDBTime = 134
    adDBTimeStamp = 135
    adVarWChar = 202
End Enum

Public Class Connection
    ''' <summary>
    ''' MSDASQL is ADO's ODBC provider, the one used when nothing else is named.
    ''' </summary>
    Public Provider As String = "MSDASQL"
    Public ConnectionString As String = ""
    Public ConnectionTimeout As Integer = 15

    Friend Odbc As OdbcConnection

    Public ReadOnly Property State As Integer
        Get
            If Odbc Is Nothing Then Return ObjectStateEnum.adStateClosed
            Return ObjectStateEnum.adStateOpen
        End Get
    End Property

    Public Sub Open(Optional ByVal ConnectionString As String = "")
        If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
        If Odbc IsNot Nothing Then Throw New Exception("Operation is not allowed when the object is open.")

        ' A Provider=... in the connection string takes the place of the Provider property.
        Dim prov As String = Provider
        For Each part As String In Me.ConnectionString.Split(";"c)
            Dim kv() As String = part.Split(New Char() {"="c}, 2)
            If kv.Length = 2 AndAlso kv(0).Trim().ToLowerInvariant() = "provider" Then prov = kv(1).Trim()
        Next
        If prov.ToUpperInvariant() <> "MSDASQL" Then
            Throw New Exception("The provider " & prov & " has no engine on this machine. Only ODBC (DRIVER={...}) connections can be opened here.")
        End If

        Dim cn As New OdbcConnection(Me.ConnectionString)
        cn.ConnectionTimeout = ConnectionTimeout
        cn.Open()
        Odbc = cn
    End Sub

    Public Sub Close()
        If Odbc Is Nothing Then Throw New Exception("Operation is not allowed when the object is closed.")
        Odbc.Close()
        Odbc = Nothing
    End Sub

    ''' <summary>
    ''' Runs a statement that returns no rows.
    ''' </summary>
    Public Sub Execute(ByVal CommandText As String)
        If Odbc Is Nothing Then Throw New Exception("Operation is not allowed when the object is closed.")
        Using cmd As New OdbcCommand(CommandText, Odbc)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class

''' <summary>
''' Reads all the rows of the query into a DataTable on Open and then steps through them.
''' </summary>
Public Class Recordset
    Public CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly
    Public LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly

    Private Table As DataTable
    Private Position As Integer
    Private ReadOnly FieldList As New Fields(Me)

    Public Sub Open(ByVal Source As String, ByVal ActiveConnection As Connection)
        If ActiveConnection Is Nothing OrElse ActiveConnection.Odbc Is Nothing Then
            Throw New Exception("Operation is not allowed when the object is closed.")
        End If
        Dim t As New DataTable()
        Using da As New OdbcDataAdapter(Source, ActiveConnection.Odbc)
            da.Fill(t)
        End Using
        Table = t
        Position = 0
    End Sub

    Public Sub Close()
        Table = Nothing
    End Sub

    Public ReadOnly Property BOF As Boolean
        Get
            Return Data.Rows.Count = 0
        End Get
    End Property

    Public ReadOnly Property EOF As Boolean
        Get
            Return Position >= Data.Rows.Count
        End Get
    End Property

    Public Sub MoveNext()
        If EOF Then Throw New Exception("Either BOF or EOF is True, or the current record has been deleted.")
        Position += 1
    End Sub

    Public ReadOnly Property Fields As Fields
        Get
            Return FieldList
        End Get
    End Property

    ''' <summary>
    ''' The rows read by Open; an error if the recordset is closed.
    ''' </summary>
    Friend ReadOnly Property Data As DataTable
        Get
            If Table Is Nothing Then Throw New Exception("Operation is not allowed when the object is closed.")
            Return Table
        End Get
    End Property

    Friend ReadOnly Property CurrentRow As DataRow
        Get
            If EOF Then Throw New Exception("Either BOF or EOF is True, or the current record has been deleted.")
            Return Data.Rows(Position)
        End Get
    End Property
End Class

Public Class Fields
    Private ReadOnly Owner As Recordset

    Friend Sub New(ByVal Owner As Recordset)
        Me.Owner = Owner
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return Owner.Data.Columns.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Index As Integer) As Field
        Get
            Return New Field(Owner, Owner.Data.Columns(Index))
        End Get
    End Property
End Class

Public Class Field
    Private ReadOnly Owner As Recordset
    Private ReadOnly Column As DataColumn

    Friend Sub New(ByVal Owner As Recordset, ByVal Column As DataColumn)
        Me.Owner = Owner
        Me.Column = Column
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return Column.ColumnName
        End Get
    End Property

    ''' <summary>
    ''' The value in the current row; DBNull.Value for a NULL, as in ADO.
    ''' </summary>
    Public ReadOnly Property Value As Object
        Get
            Return Owner.CurrentRow(Column)
        End Get
    End Property

    ''' <summary>
    ''' The column's .NET type as the ADO type that Module1.ToSystemType turns back into that
    ''' type. Types it has no case for (text, Int64, TimeSpan, ...) are adVarWChar, read as String.
    ''' </summary>
    Public ReadOnly Property Type As DataTypeEnum
        Get
            Select Case System.Type.GetTypeCode(Column.DataType)
                Case TypeCode.Boolean
                    Return DataTypeEnum.adBoolean
                Case TypeCode.Byte
                    Return DataTypeEnum.adTinyInt
                Case TypeCode.Int16, TypeCode.Int32
                    Return DataTypeEnum.adInteger
                Case TypeCode.Single
                    Return DataTypeEnum.adSingle
                Case TypeCode.Double
                    Return DataTypeEnum.adDouble
                Case TypeCode.Decimal
                    Return DataTypeEnum.adDecimal
                Case TypeCode.DateTime
                    Return DataTypeEnum.adDate
                Case Else
                    Return DataTypeEnum.adVarWChar
            End Select
        End Get
    End Property
End Class
