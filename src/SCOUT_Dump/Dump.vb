Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SCOUT_Dump
    
    ''' <summary>
    ''' Client for the Dump SOAP service, which imports, exports and deletes data and answers the
    ''' look-ups the jobs need. Each operation is a blocking method; the names of the methods and
    ''' of their parameters are the SOAP element names, so they must match the service.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="DumpSoap", [Namespace]:="http://tempuri.org/SCOUT_eTrack_ws/Dump")>  _
    Public Class Dump
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Starts at the address in the settings. Callers put the chosen website in place of
        ''' localhost.
        ''' </summary>
        Public Sub New()
            ' The base constructor prepares the SOAP protocol state. Url is set after it, and each
            ' Invoke posts to whatever Url holds at the moment of the call.
            MyBase.New
            ' The setting is read once for each new client. A later change to the setting does not
            ' reach an existing instance, but assigning Url before a call does.
            Me.Url = Global.Snap.My.MySettings.Default.Snap_localhost_Dump
        End Sub

        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/Dump/Test", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Test() As Boolean
            ' Invoke finds this method's SOAP metadata by the name string, so the string must
            ' equal the method's own name. The call blocks until the response arrives. On a SOAP
            ' fault or a transport failure it raises an exception instead of returning.
            Dim results() As Object = Me.Invoke("Test", New Object() {})
            ' Element 0 of the results holds the return value. CType converts it, so a response
            ' that does not come back as a Boolean ends in an InvalidCastException.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/Dump/GetDataTypes", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDataTypes(ByVal direction As String) As System.Data.DataSet
            ' The object array is serialized by position against the declared parameters, so its
            ' order must match the signature. direction goes out as plain text and is not checked
            ' here.
            Dim results() As Object = Me.Invoke("GetDataTypes", New Object() {direction})
            ' The DataSet is rebuilt from the XML in the response. This client neither inspects
            ' nor reshapes its tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/Dump/GetColumnInfo", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetColumnInfo(ByVal dataType As String, ByVal direction As String) As System.Data.DataSet
            ' dataType and direction become the request's child elements in this order. Swapping
            ' them in the array would swap them on the wire.
            Dim results() As Object = Me.Invoke("GetColumnInfo", New Object() {dataType, direction})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/Dump/GetImportExportQuota", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetImportExportQuota() As System.Data.DataSet
            ' An empty argument array still sends the wrapper element, just with no children.
            Dim results() As Object = Me.Invoke("GetImportExportQuota", New Object() {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/Dump/GetTemplateList", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTemplateList() As System.Data.DataSet
            ' Like GetImportExportQuota, this takes no arguments and hands back the whole DataSet
            ' as received.
            Dim results() As Object = Me.Invoke("GetTemplateList", New Object() {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/Dump/GetTemplateByName", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTemplateByName(ByVal name As String) As JobTemplate
            ' Unlike the DataSet look-ups, this returns a typed JobTemplate, so the response XML
            ' must fit that class's serialization layout.
            Dim results() As Object = Me.Invoke("GetTemplateByName", New Object() {name})
            Return CType(results(0),JobTemplate)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/Dump/GetPrinters", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPrinters() As System.Data.DataSet
            ' The printer list comes back as a DataSet; picking a printer from its rows is left to
            ' the caller.
            Dim results() As Object = Me.Invoke("GetPrinters", New Object() {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/Dump/ExportDelimitedFiltered", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ExportDelimitedFiltered(ByVal dataType As String, ByVal columns() As String, ByVal delimiter As String, ByRef err As Boolean, ByVal verbose As Boolean, ByVal whereColumns() As String, ByVal whereOperators() As String, ByVal whereValues() As String, ByVal orderByColumns() As String, ByVal orderByDirs() As String, ByVal delimiters() As String) As String()
            ' err is passed ByRef, so its current value travels in the request as well as coming
            ' back in the response. The where and order-by parts go out as separate parallel
            ' arrays, and nothing here checks that their lengths agree. frmFilters2 leaves them
            ' Nothing when the user enters no rows.
            Dim results() As Object = Me.Invoke("ExportDelimitedFiltered", New Object() {dataType, columns, delimiter, err, verbose, whereColumns, whereOperators, whereValues, orderByColumns, orderByDirs, delimiters})
            ' The out-parameter comes back after the return value.
            err = CType(results(1),Boolean)
            ' err has already been assigned before this cast runs. So it reflects the response
            ' even if converting the return value throws.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/Dump/ImportDelimited", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ImportDelimited(ByVal dataType As String, ByVal columns() As String, ByVal delimiter As String, ByVal rows() As String, ByRef err As Boolean, ByVal verbose As Boolean) As String()
            ' Here rows holds one string for each row. ImportDelimited2 and Delete instead take a
            ' jagged array with one inner array for each row.
            Dim results() As Object = Me.Invoke("ImportDelimited", New Object() {dataType, columns, delimiter, rows, err, verbose})
            ' The out-parameter comes back after the return value.
            err = CType(results(1),Boolean)
            ' The return array and err are read from the same results array, so they always
            ' describe this one call.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/Dump/ImportDelimited2", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ImportDelimited2(ByVal dataType As String, ByVal columns() As String, ByVal rows()() As String) As ImportResult
            ' columns and rows are sent as separate elements. Nothing here checks that each inner
            ' row array has as many entries as columns.
            Dim results() As Object = Me.Invoke("ImportDelimited2", New Object() {dataType, columns, rows})
            ' The outcome arrives as a single ImportResult object, instead of a ByRef flag plus a
            ' String array as in ImportDelimited.
            Return CType(results(0),ImportResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/Dump/Delete", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Delete(ByVal dataType As String, ByVal columns() As String, ByVal rows()() As String) As ImportResult
            ' Delete takes the same argument shapes and returns the same ImportResult type as
            ' ImportDelimited2. So columns and rows built for one fit the other unchanged.
            Dim results() As Object = Me.Invoke("Delete", New Object() {dataType, columns, rows})
            Return CType(results(0),ImportResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/Dump/PartID", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartID(ByVal partName As String) As Double
            ' The id is returned as a Double. Callers that need an integer key must convert it and
            ' choose how to round.
            Dim results() As Object = Me.Invoke("PartID", New Object() {partName})
            Return CType(results(0),Double)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/Dump/DocumentID", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DocumentID(ByVal documentNumber As String) As Double
            ' Same shape as PartID: one string goes out, one Double comes back.
            Dim results() As Object = Me.Invoke("DocumentID", New Object() {documentNumber})
            Return CType(results(0),Double)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/Dump/getMessageTemplateID", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/Dump", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getMessageTemplateID(ByVal templateName As String) As Integer
            ' Invoke looks the method up by this exact lower-case name. Renaming the method
            ' without changing the string breaks the call before any request is sent.
            Dim results() As Object = Me.Invoke("getMessageTemplateID", New Object() {templateName})
            ' This id is returned as an Integer, unlike the Double ids from PartID and DocumentID.
            Return CType(results(0),Integer)
        End Function
    End Class
End Namespace
