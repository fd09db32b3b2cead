'------------------------------------------------------------------------------
' The web reference dbwebservice: the client of the work group's web service (Service1.asmx).
' Its address is the setting FlowBackOffice_dbwebservice_Service1.
'------------------------------------------------------------------------------

Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace dbwebservice

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Web.Services.WebServiceBindingAttribute(Name:="Service1Soap", [Namespace]:="http://tempuri.org/")>
    Partial Public Class Service1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        '''<remarks/>
        Public Sub New()
            MyBase.New()
            ' Each new client takes its address from this setting. frmWebConfig also sets Url on
            ' the shared client gXMLdbservice, so a newly saved address is used at once without
            ' making a new client.
            Me.Url = My.Settings.FlowBackOffice_dbwebservice_Service1
        End Sub

        '''<summary>Runs a SELECT on the work group's database.</summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SelectQuery", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function SelectQuery(ByVal GroupName As String, ByVal UserName As String, ByVal Password As String, ByVal SQL As String) As System.Data.DataSet
            ' Invoke sends the four arguments, in this order, as the wrapped literal SOAP body of
            ' SelectQuery to Url and waits for the answer. A SOAP fault or an HTTP failure comes
            ' back as an exception, which callers such as LoadMarkers catch and show.
            Dim results() As Object = Me.Invoke("SelectQuery", New Object() {GroupName, UserName, Password, SQL})
            ' Invoke returns the decoded answer values. Element 0 is the method's return value,
            ' here the DataSet whose table 0 holds the selected rows.
            Return CType(results(0), System.Data.DataSet)
        End Function

        '''<summary>Saves the changed rows of DS for the SELECT in SQL; returns the number saved.</summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateData", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function UpdateData(ByVal GroupName As String, ByVal UserName As String, ByVal Password As String, ByVal SQL As String, ByVal DS As System.Data.DataSet) As Integer
            ' Callers pass the same SELECT that filled DS, as ObjectDragDrop does with its one-row
            ' Jobs query, so the statement and the rows being saved name the same columns.
            Dim results() As Object = Me.Invoke("UpdateData", New Object() {GroupName, UserName, Password, SQL, DS})
            Return CType(results(0), Integer)
        End Function

        '''<summary>Saves the added rows of DS for the SELECT in SQL; returns the number saved.</summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/InsertData", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function InsertData(ByVal GroupName As String, ByVal UserName As String, ByVal Password As String, ByVal SQL As String, ByVal DS As System.Data.DataSet) As Integer
            ' Built like UpdateData, with the five arguments in the same order, so a caller fills
            ' DS with new rows and passes its SELECT the same way.
            Dim results() As Object = Me.Invoke("InsertData", New Object() {GroupName, UserName, Password, SQL, DS})
            Return CType(results(0), Integer)
        End Function

        '''<summary>Runs one statement; the answer starts with "1" on success, else it is the error text.</summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ExecuteQuery", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function ExecuteQuery(ByVal GroupName As String, ByVal UserName As String, ByVal Password As String, ByVal SQL As String) As String
            ' An error can come back as the answer text rather than as an exception. A caller
            ' therefore tests for the leading "1" as well as catching exceptions from Invoke.
            Dim results() As Object = Me.Invoke("ExecuteQuery", New Object() {GroupName, UserName, Password, SQL})
            Return CType(results(0), String)
        End Function
    End Class
End Namespace
