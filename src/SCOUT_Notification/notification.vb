' Client proxy for calling a remote SOAP notification service over HTTP, with one group of methods
' per service operation. Each blocking function packs its arguments into an Object array in
' parameter order, calls Invoke, and casts the first returned value. Each pair of Async overloads
' starts the same call through InvokeAsync; a private callback then turns the base completion data
' into a typed Completed event. Callback delegates are created on first use and cached in one
' field per operation. The constructor and the shadowed Url and UseDefaultCredentials properties
' share one flag that decides whether automatically enabled default credentials follow the
' endpoint, and GetWebRequest adds a Basic Authorization header to each request when
' PreAuthenticate is on.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SCOUT_Notification
    
    ''' <summary>
    ''' The binding name and namespace must match what the service publishes, because together with
    ''' each method's SoapDocumentMethod action and request namespace they decide the SOAP message
    ''' the server dispatches on. DebuggerStepThrough makes the debugger step over these members.
    ''' DesignerCategory code makes the class open as code rather than in a component designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="notificationSoap", [Namespace]:="http://tempuri.org/SCOUT_eTrack_ws/notification")>  _
    Public Class notification
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached completion callback for AddInventory. It stays Nothing until the first
        ''' AddInventoryAsync call creates it, and every later async call on this instance then
        ''' reuses the same delegate instead of building a new one.
        ''' </summary>
        Private AddInventoryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private WorkOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DocumentTemplateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AssetTemplateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AssetTemplate2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private LotTemplateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LotTemplate2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private ItemTemplateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ItemTemplate2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This name must keep the same spelling as the operation string passed to Invoke and the
        ''' SOAP action, since the server resolves the call by that string; rename it only together
        ''' with the service.
        ''' </summary>
        Private GenericTeplateSQLReplaceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GenericTeplateSQLReplace2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GenericParameterTemplateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GenericParameterTemplateWithQtyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GenericParameterTemplateWithQty2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private CustomQueryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private POReceiptGP80OperationCompleted As System.Threading.SendOrPostCallback
        
        Private SOTransactionGP80OperationCompleted As System.Threading.SendOrPostCallback
        
        Private TrackingNumbersGP80OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GenericTemplateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GenericTemplate2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GenericTemplateWithDataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The callback that uses this field raises plain AsyncCompletedEventArgs, because
        ''' ETrackEvent returns no value and there are no results to wrap.
        ''' </summary>
        Private ETrackEventOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ETrackEvent2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private ETrackEvent3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MassLabelsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The lowercase first letter matches the service operation name, and the callback is
        ''' spelled OnmassLabelsCountOperationCompleted to match, so a rename must change field,
        ''' event, callback and operation string together.
        ''' </summary>
        Private massLabelsCountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendNotificationEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendNotificationEmail2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendNotificationEmail3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendNotificationEmail4OperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateIntegrationOutOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPrintersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPrintersByLocationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDocumentTemplatesByTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAllDocumentTemplatesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True when the caller chose UseDefaultCredentials, or when the endpoint was not local at
        ''' construction. False only after the constructor turned default credentials on by itself
        ''' for a localhost URL. The Url setter revokes default credentials only in that False case.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' Runs the base protocol constructor first, so the inherited Url and credential state
            ' exist before they are assigned below.
            MyBase.New
            ' The endpoint comes from the application settings. Assigning through Me.Url goes
            ' through the shadowed setter below rather than straight to the base property.
            Me.Url = Global.Snap.My.MySettings.Default.Snap_localhost_notification
            ' A localhost endpoint on port 1024 or above (see IsLocalFileSystemWebService) gets
            ' the process's default credentials automatically. Any other endpoint leaves the base
            ' credential setting as it is.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must follow the previous line, because the shadowed UseDefaultCredentials
                ' setter has just set the flag to True. Resetting it records the choice as
                ' automatic, so a later move to a remote Url can undo it.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint, the current credential setting counts as deliberate,
                ' so later Url changes never switch default credentials off.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that each assignment made through this type can drop
        ''' automatically enabled default credentials before the endpoint moves. Code holding a
        ''' base-class reference bypasses this logic, because Shadows hides the member rather than
        ''' overriding it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old URL (still in MyBase.Url, so this test
                ' must run before the assignment below) is local, default credentials were turned
                ' on automatically, and the new URL is not local. Example: built with a localhost
                ' URL on port 8080 and then set to a host on default port 80, the credentials are
                ' cleared. Moving to localhost on port 9000 keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False. Going through the
                    ' shadowed setter would wrongly mark the choice as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any assignment made through this type is remembered as the caller's own
        ''' choice. As with Url, a base-class reference skips this.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Outside the constructor nothing resets the flag. An explicit choice, even False,
                ' therefore survives every later Url change.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event AddInventoryCompleted As AddInventoryCompletedEventHandler
        
        '''<remarks/>
        Public Event WorkOrderCompleted As WorkOrderCompletedEventHandler
        
        '''<remarks/>
        Public Event DocumentTemplateCompleted As DocumentTemplateCompletedEventHandler
        
        '''<remarks/>
        Public Event AssetTemplateCompleted As AssetTemplateCompletedEventHandler
        
        '''<remarks/>
        Public Event AssetTemplate2Completed As AssetTemplate2CompletedEventHandler
        
        '''<remarks/>
        Public Event LotTemplateCompleted As LotTemplateCompletedEventHandler
        
        '''<remarks/>
        Public Event LotTemplate2Completed As LotTemplate2CompletedEventHandler
        
        '''<remarks/>
        Public Event ItemTemplateCompleted As ItemTemplateCompletedEventHandler
        
        '''<remarks/>
        Public Event ItemTemplate2Completed As ItemTemplate2CompletedEventHandler
        
        '''<remarks/>
        Public Event GenericTeplateSQLReplaceCompleted As GenericTeplateSQLReplaceCompletedEventHandler
        
        '''<remarks/>
        Public Event GenericTeplateSQLReplace2Completed As GenericTeplateSQLReplace2CompletedEventHandler
        
        '''<remarks/>
        Public Event GenericParameterTemplateCompleted As GenericParameterTemplateCompletedEventHandler
        
        '''<remarks/>
        Public Event GenericParameterTemplateWithQtyCompleted As GenericParameterTemplateWithQtyCompletedEventHandler
        
        '''<remarks/>
        Public Event GenericParameterTemplateWithQty2Completed As GenericParameterTemplateWithQty2CompletedEventHandler
        
        '''<remarks/>
        Public Event CustomQueryCompleted As CustomQueryCompletedEventHandler
        
        '''<remarks/>
        Public Event POReceiptGP80Completed As POReceiptGP80CompletedEventHandler
        
        '''<remarks/>
        Public Event SOTransactionGP80Completed As SOTransactionGP80CompletedEventHandler
        
        '''<remarks/>
        Public Event TrackingNumbersGP80Completed As TrackingNumbersGP80CompletedEventHandler
        
        '''<remarks/>
        Public Event GenericTemplateCompleted As GenericTemplateCompletedEventHandler
        
        '''<remarks/>
        Public Event GenericTemplate2Completed As GenericTemplate2CompletedEventHandler
        
        '''<remarks/>
        Public Event GenericTemplateWithDataCompleted As GenericTemplateWithDataCompletedEventHandler
        
        '''<remarks/>
        Public Event ETrackEventCompleted As ETrackEventCompletedEventHandler
        
        '''<remarks/>
        Public Event ETrackEvent2Completed As ETrackEvent2CompletedEventHandler
        
        '''<remarks/>
        Public Event ETrackEvent3Completed As ETrackEvent3CompletedEventHandler
        
        '''<remarks/>
        Public Event MassLabelsCompleted As MassLabelsCompletedEventHandler
        
        '''<remarks/>
        Public Event massLabelsCountCompleted As massLabelsCountCompletedEventHandler
        
        '''<remarks/>
        Public Event SendNotificationEmailCompleted As SendNotificationEmailCompletedEventHandler
        
        '''<remarks/>
        Public Event SendNotificationEmail2Completed As SendNotificationEmail2CompletedEventHandler
        
        '''<remarks/>
        Public Event SendNotificationEmail3Completed As SendNotificationEmail3CompletedEventHandler
        
        '''<remarks/>
        Public Event SendNotificationEmail4Completed As SendNotificationEmail4CompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateIntegrationOutCompleted As UpdateIntegrationOutCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPrintersCompleted As GetPrintersCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPrintersByLocationCompleted As GetPrintersByLocationCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDocumentTemplatesByTypeCompleted As GetDocumentTemplatesByTypeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAllDocumentTemplatesCompleted As GetAllDocumentTemplatesCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/AddInventory", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddInventory(ByVal fields As String, ByVal MessageTemplateID As String) As String()
            ' Arguments are sent in array order, which must match the service operation's
            ' parameter order, because the wrapped literal request names each element after the
            ' method parameter in that position. Invoke blocks until the response arrives; a SOAP
            ' fault surfaces as a SoapException and a transport failure as a WebException.
            Dim results() As Object = Me.Invoke("AddInventory", New Object() {fields, MessageTemplateID})
            ' results(0) holds the operation's return value, deserialized here as a string array
            ' from the response element.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddInventoryAsync(ByVal fields As String, ByVal MessageTemplateID As String)
            ' Convenience overload that passes Nothing as userState. The Completed handler then
            ' sees Nothing as UserState, and the caller has no token of its own to pass to
            ' CancelAsync.
            Me.AddInventoryAsync(fields, MessageTemplateID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddInventoryAsync(ByVal fields As String, ByVal MessageTemplateID As String, ByVal userState As Object)
            ' The delegate is built only on first use, and the field then serves every
            ' AddInventory async call on this instance.
            If (Me.AddInventoryOperationCompleted Is Nothing) Then
                Me.AddInventoryOperationCompleted = AddressOf Me.OnAddInventoryOperationCompleted
            End If
            ' Returns at once. The base class sends the request in the background and, when it
            ' ends, runs the cached callback on the synchronization context captured at the start
            ' (the UI thread in a forms application), passing it an InvokeCompletedEventArgs.
            Me.InvokeAsync("AddInventory", New Object() {fields, MessageTemplateID}, Me.AddInventoryOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's completion data typed as Object and bridges it to the typed
        ''' AddInventoryCompleted event.
        ''' </summary>
        Private Sub OnAddInventoryOperationCompleted(ByVal arg As Object)
            ' AddInventoryCompletedEvent is the hidden backing delegate VB declares for the event.
            ' With no handler attached, the result is dropped and no args object is built.
            If (Not (Me.AddInventoryCompletedEvent) Is Nothing) Then
                ' The base class hands this callback an InvokeCompletedEventArgs. The cast exposes
                ' its Results, Error, Cancelled and UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array is passed on unchanged for the typed args class to read.
                ' Error is set when the call failed, so handlers should check it and Cancelled
                ' before using any result.
                RaiseEvent AddInventoryCompleted(Me, New AddInventoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/WorkOrder", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WorkOrder(ByVal WorkOrderID As String, ByVal MessageTemplateID As String) As String()
            ' Same two-string request shape as AddInventory. MessageTemplateID is sent as a string
            ' here, while the numbered operations further down send it as an Integer, so the two
            ' families are not interchangeable on the wire.
            Dim results() As Object = Me.Invoke("WorkOrder", New Object() {WorkOrderID, MessageTemplateID})
            ' The reply is read as a string array, so a caller expecting one value takes it from
            ' the array. How many elements come back is decided entirely by the service.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub WorkOrderAsync(ByVal WorkOrderID As String, ByVal MessageTemplateID As String)
            ' Passes Nothing for userState, so handlers cannot tell this call apart from other
            ' WorkOrder calls on the same proxy by state alone.
            Me.WorkOrderAsync(WorkOrderID, MessageTemplateID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub WorkOrderAsync(ByVal WorkOrderID As String, ByVal MessageTemplateID As String, ByVal userState As Object)
            If (Me.WorkOrderOperationCompleted Is Nothing) Then
                ' AddressOf binds to this instance, so completion raises WorkOrderCompleted on the
                ' same proxy object that started the call.
                Me.WorkOrderOperationCompleted = AddressOf Me.OnWorkOrderOperationCompleted
            End If
            ' Each call builds its own argument array, so overlapping WorkOrder calls do not share
            ' parameter storage.
            Me.InvokeAsync("WorkOrder", New Object() {WorkOrderID, MessageTemplateID}, Me.WorkOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnWorkOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.WorkOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the proxy as sender, so one handler can serve several proxy
                ' instances and still tell them apart.
                RaiseEvent WorkOrderCompleted(Me, New WorkOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/DocumentTemplate", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DocumentTemplate(ByVal DocumentID As String, ByVal MessageTemplateID As String) As String()
            ' DocumentID travels as an opaque string. The proxy does no parsing or validation, so
            ' an empty or malformed ID is caught, if at all, only by the service.
            Dim results() As Object = Me.Invoke("DocumentTemplate", New Object() {DocumentID, MessageTemplateID})
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub DocumentTemplateAsync(ByVal DocumentID As String, ByVal MessageTemplateID As String)
            ' Forwards to the three-argument overload with no user state.
            Me.DocumentTemplateAsync(DocumentID, MessageTemplateID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DocumentTemplateAsync(ByVal DocumentID As String, ByVal MessageTemplateID As String, ByVal userState As Object)
            If (Me.DocumentTemplateOperationCompleted Is Nothing) Then
                Me.DocumentTemplateOperationCompleted = AddressOf Me.OnDocumentTemplateOperationCompleted
            End If
            ' The operation name string must match the method name exactly, because Invoke and
            ' InvokeAsync use it to find this method's SoapDocumentMethod attribute and parameter
            ' mapping.
            Me.InvokeAsync("DocumentTemplate", New Object() {DocumentID, MessageTemplateID}, Me.DocumentTemplateOperationCompleted, userState)
        End Sub
        
        Private Sub OnDocumentTemplateOperationCompleted(ByVal arg As Object)
            ' Skips raising entirely when nobody subscribed, so an unobserved async
            ' DocumentTemplate call also leaves any error unreported.
            If (Not (Me.DocumentTemplateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DocumentTemplateCompleted(Me, New DocumentTemplateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/AssetTemplate", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AssetTemplate(ByVal SerialNumber As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String) As Char()
            ' The six strings go out in this fixed order. Swapping two of them would still compile
            ' and serialize, since all are Strings, but the values would arrive under the wrong
            ' element names.
            Dim results() As Object = Me.Invoke("AssetTemplate", New Object() {SerialNumber, PONumber, PartNumber, FullUserName, WHName, TemplateName})
            ' The response is deserialized into a Char array rather than a String. Wrap it with
            ' New String(chars) to get text; New String given Nothing yields an empty string.
            Return CType(results(0),Char())
        End Function
        
        '''<remarks/>
        Public Overloads Sub AssetTemplateAsync(ByVal SerialNumber As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String)
            ' Six-argument convenience overload that supplies Nothing as userState.
            Me.AssetTemplateAsync(SerialNumber, PONumber, PartNumber, FullUserName, WHName, TemplateName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AssetTemplateAsync(ByVal SerialNumber As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String, ByVal userState As Object)
            If (Me.AssetTemplateOperationCompleted Is Nothing) Then
                ' The cached delegate points at the AssetTemplate callback; mixing up fields and
                ' callbacks between operations would raise the wrong event.
                Me.AssetTemplateOperationCompleted = AddressOf Me.OnAssetTemplateOperationCompleted
            End If
            ' Same argument array and order as the blocking AssetTemplate, so the sync and async
            ' paths send identical requests.
            Me.InvokeAsync("AssetTemplate", New Object() {SerialNumber, PONumber, PartNumber, FullUserName, WHName, TemplateName}, Me.AssetTemplateOperationCompleted, userState)
        End Sub
        
        Private Sub OnAssetTemplateOperationCompleted(ByVal arg As Object)
            If (Not (Me.AssetTemplateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' AssetTemplateCompletedEventArgs receives the unconverted Results array. The Char
                ' array conversion happens in that args class, not here.
                RaiseEvent AssetTemplateCompleted(Me, New AssetTemplateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/AssetTemplate2", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AssetTemplate2(ByVal SerialNumber As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String, ByVal MessageTemplateID As Integer) As Char()
            ' Same six strings as AssetTemplate, plus an Integer MessageTemplateID appended last.
            ' The SOAP action differs, so the service treats this as a separate operation rather
            ' than an optional parameter.
            Dim results() As Object = Me.Invoke("AssetTemplate2", New Object() {SerialNumber, PONumber, PartNumber, FullUserName, WHName, TemplateName, MessageTemplateID})
            ' Like AssetTemplate, the result is a Char array, not a String.
            Return CType(results(0),Char())
        End Function
        
        '''<remarks/>
        Public Overloads Sub AssetTemplate2Async(ByVal SerialNumber As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String, ByVal MessageTemplateID As Integer)
            ' Passes all seven arguments through and adds Nothing as userState.
            Me.AssetTemplate2Async(SerialNumber, PONumber, PartNumber, FullUserName, WHName, TemplateName, MessageTemplateID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AssetTemplate2Async(ByVal SerialNumber As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String, ByVal MessageTemplateID As Integer, ByVal userState As Object)
            If (Me.AssetTemplate2OperationCompleted Is Nothing) Then
                Me.AssetTemplate2OperationCompleted = AddressOf Me.OnAssetTemplate2OperationCompleted
            End If
            ' MessageTemplateID is boxed as an Integer in the array and written as an XML integer,
            ' not as text.
            Me.InvokeAsync("AssetTemplate2", New Object() {SerialNumber, PONumber, PartNumber, FullUserName, WHName, TemplateName, MessageTemplateID}, Me.AssetTemplate2OperationCompleted, userState)
        End Sub
        
        Private Sub OnAssetTemplate2OperationCompleted(ByVal arg As Object)
            ' Tests the backing delegate of AssetTemplate2Completed, not that of
            ' AssetTemplateCompleted, so subscribers of one event never see the other operation's
            ' results.
            If (Not (Me.AssetTemplate2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AssetTemplate2Completed(Me, New AssetTemplate2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/LotTemplate", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LotTemplate(ByVal LotNumber As String, ByVal Qty As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String) As Char()
            ' Qty is a String here, unlike the Integer qty of the GenericParameterTemplateWithQty
            ' operations, so the caller must format the number, for example 12 becomes "12".
            Dim results() As Object = Me.Invoke("LotTemplate", New Object() {LotNumber, Qty, PONumber, PartNumber, FullUserName, WHName, TemplateName})
            ' Char array result, so callers convert it to a String in the same way as for the
            ' asset templates.
            Return CType(results(0),Char())
        End Function
        
        '''<remarks/>
        Public Overloads Sub LotTemplateAsync(ByVal LotNumber As String, ByVal Qty As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String)
            ' Seven arguments forwarded with Nothing as the user state.
            Me.LotTemplateAsync(LotNumber, Qty, PONumber, PartNumber, FullUserName, WHName, TemplateName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LotTemplateAsync(ByVal LotNumber As String, ByVal Qty As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String, ByVal userState As Object)
            If (Me.LotTemplateOperationCompleted Is Nothing) Then
                Me.LotTemplateOperationCompleted = AddressOf Me.OnLotTemplateOperationCompleted
            End If
            ' The array order (LotNumber, Qty, PONumber, PartNumber, FullUserName, WHName,
            ' TemplateName) must match the blocking LotTemplate exactly, so both paths bind values
            ' to the same element names.
            Me.InvokeAsync("LotTemplate", New Object() {LotNumber, Qty, PONumber, PartNumber, FullUserName, WHName, TemplateName}, Me.LotTemplateOperationCompleted, userState)
        End Sub
        
        Private Sub OnLotTemplateOperationCompleted(ByVal arg As Object)
            If (Not (Me.LotTemplateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into
                ' LotTemplateCompletedEventArgs in the order its constructor takes them.
                RaiseEvent LotTemplateCompleted(Me, New LotTemplateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/LotTemplate2", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LotTemplate2(ByVal LotNumber As String, ByVal Qty As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String, ByVal MessageTemplateID As Integer) As Char()
            ' LotTemplate with an Integer MessageTemplateID added as the eighth argument. The
            ' earlier seven keep their positions, so code moving from LotTemplate only appends one
            ' value.
            Dim results() As Object = Me.Invoke("LotTemplate2", New Object() {LotNumber, Qty, PONumber, PartNumber, FullUserName, WHName, TemplateName, MessageTemplateID})
            Return CType(results(0),Char())
        End Function
        
        '''<remarks/>
        Public Overloads Sub LotTemplate2Async(ByVal LotNumber As String, ByVal Qty As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String, ByVal MessageTemplateID As Integer)
            ' Eight-argument forwarder; the ninth, userState, is Nothing.
            Me.LotTemplate2Async(LotNumber, Qty, PONumber, PartNumber, FullUserName, WHName, TemplateName, MessageTemplateID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LotTemplate2Async(ByVal LotNumber As String, ByVal Qty As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String, ByVal MessageTemplateID As Integer, ByVal userState As Object)
            If (Me.LotTemplate2OperationCompleted Is Nothing) Then
                Me.LotTemplate2OperationCompleted = AddressOf Me.OnLotTemplate2OperationCompleted
            End If
            ' The eight arguments are in the same order as the blocking LotTemplate2.
            Me.InvokeAsync("LotTemplate2", New Object() {LotNumber, Qty, PONumber, PartNumber, FullUserName, WHName, TemplateName, MessageTemplateID}, Me.LotTemplate2OperationCompleted, userState)
        End Sub
        
        Private Sub OnLotTemplate2OperationCompleted(ByVal arg As Object)
            If (Not (Me.LotTemplate2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed args for the numbered operation; LotTemplateCompleted handlers are not
                ' notified.
                RaiseEvent LotTemplate2Completed(Me, New LotTemplate2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/ItemTemplate", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ItemTemplate(ByVal QTY As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String) As Char()
            ' QTY comes first and there is no serial or lot number. The argument count of 6
            ' matches AssetTemplate, but the first element's name differs, so the two cannot be
            ' swapped.
            Dim results() As Object = Me.Invoke("ItemTemplate", New Object() {QTY, PONumber, PartNumber, FullUserName, WHName, TemplateName})
            ' The result is a Char array, just as in the other template operations.
            Return CType(results(0),Char())
        End Function
        
        '''<remarks/>
        Public Overloads Sub ItemTemplateAsync(ByVal QTY As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String)
            ' Supplies Nothing for userState.
            Me.ItemTemplateAsync(QTY, PONumber, PartNumber, FullUserName, WHName, TemplateName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ItemTemplateAsync(ByVal QTY As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String, ByVal userState As Object)
            If (Me.ItemTemplateOperationCompleted Is Nothing) Then
                Me.ItemTemplateOperationCompleted = AddressOf Me.OnItemTemplateOperationCompleted
            End If
            ' QTY is a String in this operation, so any number must already be formatted by the
            ' caller.
            Me.InvokeAsync("ItemTemplate", New Object() {QTY, PONumber, PartNumber, FullUserName, WHName, TemplateName}, Me.ItemTemplateOperationCompleted, userState)
        End Sub
        
        Private Sub OnItemTemplateOperationCompleted(ByVal arg As Object)
            If (Not (Me.ItemTemplateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds ItemTemplateCompletedEventArgs only when a handler is attached.
                RaiseEvent ItemTemplateCompleted(Me, New ItemTemplateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/ItemTemplate2", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ItemTemplate2(ByVal QTY As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String, ByVal MessageTemplateID As Integer) As Char()
            ' ItemTemplate with the Integer MessageTemplateID appended as the seventh argument.
            Dim results() As Object = Me.Invoke("ItemTemplate2", New Object() {QTY, PONumber, PartNumber, FullUserName, WHName, TemplateName, MessageTemplateID})
            Return CType(results(0),Char())
        End Function
        
        '''<remarks/>
        Public Overloads Sub ItemTemplate2Async(ByVal QTY As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String, ByVal MessageTemplateID As Integer)
            ' Forwards the seven arguments with no user state.
            Me.ItemTemplate2Async(QTY, PONumber, PartNumber, FullUserName, WHName, TemplateName, MessageTemplateID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ItemTemplate2Async(ByVal QTY As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String, ByVal MessageTemplateID As Integer, ByVal userState As Object)
            If (Me.ItemTemplate2OperationCompleted Is Nothing) Then
                Me.ItemTemplate2OperationCompleted = AddressOf Me.OnItemTemplate2OperationCompleted
            End If
            ' The async request uses the same seven-element order as the blocking call above.
            Me.InvokeAsync("ItemTemplate2", New Object() {QTY, PONumber, PartNumber, FullUserName, WHName, TemplateName, MessageTemplateID}, Me.ItemTemplate2OperationCompleted, userState)
        End Sub
        
        Private Sub OnItemTemplate2OperationCompleted(ByVal arg As Object)
            If (Not (Me.ItemTemplate2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the context captured when ItemTemplate2Async was called.
                RaiseEvent ItemTemplate2Completed(Me, New ItemTemplate2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/GenericTeplateSQLReplace", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GenericTeplateSQLReplace(ByVal TemplateName As String, ByVal strToReplace As String, ByVal strReplaceWith As String) As Char()
            ' Sends the template name plus a search string and a replacement string. Any
            ' substitution happens on the server; this proxy passes the strings unchanged apart
            ' from the XML escaping that serialization applies.
            Dim results() As Object = Me.Invoke("GenericTeplateSQLReplace", New Object() {TemplateName, strToReplace, strReplaceWith})
            ' Char array result, as in the other template operations.
            Return CType(results(0),Char())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GenericTeplateSQLReplaceAsync(ByVal TemplateName As String, ByVal strToReplace As String, ByVal strReplaceWith As String)
            ' Three-string forwarder with a Nothing user state.
            Me.GenericTeplateSQLReplaceAsync(TemplateName, strToReplace, strReplaceWith, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GenericTeplateSQLReplaceAsync(ByVal TemplateName As String, ByVal strToReplace As String, ByVal strReplaceWith As String, ByVal userState As Object)
            If (Me.GenericTeplateSQLReplaceOperationCompleted Is Nothing) Then
                Me.GenericTeplateSQLReplaceOperationCompleted = AddressOf Me.OnGenericTeplateSQLReplaceOperationCompleted
            End If
            ' The operation name string keeps the same spelling as the method and SOAP action,
            ' which Invoke uses to look up the mapping.
            Me.InvokeAsync("GenericTeplateSQLReplace", New Object() {TemplateName, strToReplace, strReplaceWith}, Me.GenericTeplateSQLReplaceOperationCompleted, userState)
        End Sub
        
        Private Sub OnGenericTeplateSQLReplaceOperationCompleted(ByVal arg As Object)
            If (Not (Me.GenericTeplateSQLReplaceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GenericTeplateSQLReplaceCompletedEventArgs gets the Results array unconverted.
                RaiseEvent GenericTeplateSQLReplaceCompleted(Me, New GenericTeplateSQLReplaceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/GenericTeplateSQLReplace2", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GenericTeplateSQLReplace2(ByVal TemplateName As String, ByVal strToReplace As String, ByVal strReplaceWith As String, ByVal MessageTemplateID As Integer) As Char()
            ' The three strings of GenericTeplateSQLReplace plus an Integer MessageTemplateID as
            ' the fourth argument.
            Dim results() As Object = Me.Invoke("GenericTeplateSQLReplace2", New Object() {TemplateName, strToReplace, strReplaceWith, MessageTemplateID})
            Return CType(results(0),Char())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GenericTeplateSQLReplace2Async(ByVal TemplateName As String, ByVal strToReplace As String, ByVal strReplaceWith As String, ByVal MessageTemplateID As Integer)
            ' Forwards four arguments and Nothing as userState.
            Me.GenericTeplateSQLReplace2Async(TemplateName, strToReplace, strReplaceWith, MessageTemplateID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GenericTeplateSQLReplace2Async(ByVal TemplateName As String, ByVal strToReplace As String, ByVal strReplaceWith As String, ByVal MessageTemplateID As Integer, ByVal userState As Object)
            If (Me.GenericTeplateSQLReplace2OperationCompleted Is Nothing) Then
                Me.GenericTeplateSQLReplace2OperationCompleted = AddressOf Me.OnGenericTeplateSQLReplace2OperationCompleted
            End If
            ' Four-element array, in the same order as the blocking call.
            Me.InvokeAsync("GenericTeplateSQLReplace2", New Object() {TemplateName, strToReplace, strReplaceWith, MessageTemplateID}, Me.GenericTeplateSQLReplace2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGenericTeplateSQLReplace2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GenericTeplateSQLReplace2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when GenericTeplateSQLReplace2Completed has subscribers.
                RaiseEvent GenericTeplateSQLReplace2Completed(Me, New GenericTeplateSQLReplace2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/GenericParameterTemplate", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GenericParameterTemplate(ByVal TemplateName As String, ByVal FieldName As String, ByVal Value As String) As Char()
            ' FieldName and Value are sent as separate elements. The proxy neither combines them
            ' nor checks that the field exists in the template.
            Dim results() As Object = Me.Invoke("GenericParameterTemplate", New Object() {TemplateName, FieldName, Value})
            ' Returns the rendered result as a Char array.
            Return CType(results(0),Char())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GenericParameterTemplateAsync(ByVal TemplateName As String, ByVal FieldName As String, ByVal Value As String)
            ' Supplies Nothing as the user state.
            Me.GenericParameterTemplateAsync(TemplateName, FieldName, Value, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GenericParameterTemplateAsync(ByVal TemplateName As String, ByVal FieldName As String, ByVal Value As String, ByVal userState As Object)
            If (Me.GenericParameterTemplateOperationCompleted Is Nothing) Then
                Me.GenericParameterTemplateOperationCompleted = AddressOf Me.OnGenericParameterTemplateOperationCompleted
            End If
            ' Same three-element order as the blocking GenericParameterTemplate.
            Me.InvokeAsync("GenericParameterTemplate", New Object() {TemplateName, FieldName, Value}, Me.GenericParameterTemplateOperationCompleted, userState)
        End Sub
        
        Private Sub OnGenericParameterTemplateOperationCompleted(ByVal arg As Object)
            If (Not (Me.GenericParameterTemplateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed args wrap the Results array for GenericParameterTemplateCompleted
                ' handlers.
                RaiseEvent GenericParameterTemplateCompleted(Me, New GenericParameterTemplateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/GenericParameterTemplateWithQty", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GenericParameterTemplateWithQty(ByVal TemplateName As String, ByVal FieldName As String, ByVal Value As String, ByVal qty As Integer) As Char()
            ' qty is an Integer and is written as an XML integer. The proxy does not check its
            ' sign or range, so 0 or a negative value reaches the service unchanged.
            Dim results() As Object = Me.Invoke("GenericParameterTemplateWithQty", New Object() {TemplateName, FieldName, Value, qty})
            ' Char array result, the same as the version without quantity.
            Return CType(results(0),Char())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GenericParameterTemplateWithQtyAsync(ByVal TemplateName As String, ByVal FieldName As String, ByVal Value As String, ByVal qty As Integer)
            ' Four arguments forwarded, with userState Nothing.
            Me.GenericParameterTemplateWithQtyAsync(TemplateName, FieldName, Value, qty, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GenericParameterTemplateWithQtyAsync(ByVal TemplateName As String, ByVal FieldName As String, ByVal Value As String, ByVal qty As Integer, ByVal userState As Object)
            If (Me.GenericParameterTemplateWithQtyOperationCompleted Is Nothing) Then
                Me.GenericParameterTemplateWithQtyOperationCompleted = AddressOf Me.OnGenericParameterTemplateWithQtyOperationCompleted
            End If
            ' qty is boxed as the fourth element, so its position after Value must be kept.
            Me.InvokeAsync("GenericParameterTemplateWithQty", New Object() {TemplateName, FieldName, Value, qty}, Me.GenericParameterTemplateWithQtyOperationCompleted, userState)
        End Sub
        
        Private Sub OnGenericParameterTemplateWithQtyOperationCompleted(ByVal arg As Object)
            If (Not (Me.GenericParameterTemplateWithQtyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the context captured when the async call started.
                RaiseEvent GenericParameterTemplateWithQtyCompleted(Me, New GenericParameterTemplateWithQtyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/GenericParameterTemplateWithQty2", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GenericParameterTemplateWithQty2(ByVal TemplateName As String, ByVal FieldName As String, ByVal Value As String, ByVal qty As Integer, ByVal MessageTemplateID As Integer) As Char()
            ' Adds an Integer MessageTemplateID after qty, so this call carries two Integers: qty
            ' fourth and the template ID fifth. Swapping them would still compile, because the
            ' types match.
            Dim results() As Object = Me.Invoke("GenericParameterTemplateWithQty2", New Object() {TemplateName, FieldName, Value, qty, MessageTemplateID})
            Return CType(results(0),Char())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GenericParameterTemplateWithQty2Async(ByVal TemplateName As String, ByVal FieldName As String, ByVal Value As String, ByVal qty As Integer, ByVal MessageTemplateID As Integer)
            ' Five-argument forwarder with a Nothing user state.
            Me.GenericParameterTemplateWithQty2Async(TemplateName, FieldName, Value, qty, MessageTemplateID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GenericParameterTemplateWithQty2Async(ByVal TemplateName As String, ByVal FieldName As String, ByVal Value As String, ByVal qty As Integer, ByVal MessageTemplateID As Integer, ByVal userState As Object)
            If (Me.GenericParameterTemplateWithQty2OperationCompleted Is Nothing) Then
                Me.GenericParameterTemplateWithQty2OperationCompleted = AddressOf Me.OnGenericParameterTemplateWithQty2OperationCompleted
            End If
            ' Keeps qty before MessageTemplateID, as in the blocking
            ' GenericParameterTemplateWithQty2.
            Me.InvokeAsync("GenericParameterTemplateWithQty2", New Object() {TemplateName, FieldName, Value, qty, MessageTemplateID}, Me.GenericParameterTemplateWithQty2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGenericParameterTemplateWithQty2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GenericParameterTemplateWithQty2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GenericParameterTemplateWithQty2CompletedEventArgs receives the raw Results
                ' array.
                RaiseEvent GenericParameterTemplateWithQty2Completed(Me, New GenericParameterTemplateWithQty2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/CustomQuery", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CustomQuery(ByVal Query As String, ByVal MessageTemplateID As String) As String()
            ' The query text is sent as a plain string element. Serialization escapes XML
            ' characters in it, and the proxy places no limit on its content or length.
            Dim results() As Object = Me.Invoke("CustomQuery", New Object() {Query, MessageTemplateID})
            ' The reply is a string array whose contents are defined entirely by the service.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub CustomQueryAsync(ByVal Query As String, ByVal MessageTemplateID As String)
            ' Supplies Nothing as userState.
            Me.CustomQueryAsync(Query, MessageTemplateID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CustomQueryAsync(ByVal Query As String, ByVal MessageTemplateID As String, ByVal userState As Object)
            If (Me.CustomQueryOperationCompleted Is Nothing) Then
                Me.CustomQueryOperationCompleted = AddressOf Me.OnCustomQueryOperationCompleted
            End If
            ' Query and MessageTemplateID are both strings, in the same order as the blocking
            ' call.
            Me.InvokeAsync("CustomQuery", New Object() {Query, MessageTemplateID}, Me.CustomQueryOperationCompleted, userState)
        End Sub
        
        Private Sub OnCustomQueryOperationCompleted(ByVal arg As Object)
            If (Not (Me.CustomQueryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when CustomQueryCompleted has handlers attached.
                RaiseEvent CustomQueryCompleted(Me, New CustomQueryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/POReceiptGP80", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function POReceiptGP80(ByVal fields As String, ByVal MessageTemplateID As String) As String()
            ' Same two-string shape as AddInventory. fields is one opaque string whose format is
            ' set by the service, and the proxy does not split or validate it.
            Dim results() As Object = Me.Invoke("POReceiptGP80", New Object() {fields, MessageTemplateID})
            ' The result is a string array, like the other fields-based operations.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub POReceiptGP80Async(ByVal fields As String, ByVal MessageTemplateID As String)
            ' Two-string forwarder with no user state.
            Me.POReceiptGP80Async(fields, MessageTemplateID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub POReceiptGP80Async(ByVal fields As String, ByVal MessageTemplateID As String, ByVal userState As Object)
            If (Me.POReceiptGP80OperationCompleted Is Nothing) Then
                Me.POReceiptGP80OperationCompleted = AddressOf Me.OnPOReceiptGP80OperationCompleted
            End If
            ' fields and MessageTemplateID are sent in that order, matching the blocking call.
            Me.InvokeAsync("POReceiptGP80", New Object() {fields, MessageTemplateID}, Me.POReceiptGP80OperationCompleted, userState)
        End Sub
        
        Private Sub OnPOReceiptGP80OperationCompleted(ByVal arg As Object)
            If (Not (Me.POReceiptGP80CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the Results array in POReceiptGP80CompletedEventArgs.
                RaiseEvent POReceiptGP80Completed(Me, New POReceiptGP80CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/SOTransactionGP80", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SOTransactionGP80(ByVal fields As String, ByVal MessageTemplateID As String) As String()
            ' Takes the same fields string and string template ID as POReceiptGP80; only the
            ' operation name and SOAP action differ.
            Dim results() As Object = Me.Invoke("SOTransactionGP80", New Object() {fields, MessageTemplateID})
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub SOTransactionGP80Async(ByVal fields As String, ByVal MessageTemplateID As String)
            ' Supplies Nothing for userState.
            Me.SOTransactionGP80Async(fields, MessageTemplateID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SOTransactionGP80Async(ByVal fields As String, ByVal MessageTemplateID As String, ByVal userState As Object)
            If (Me.SOTransactionGP80OperationCompleted Is Nothing) Then
                Me.SOTransactionGP80OperationCompleted = AddressOf Me.OnSOTransactionGP80OperationCompleted
            End If
            ' Async request with the same two-element order as SOTransactionGP80.
            Me.InvokeAsync("SOTransactionGP80", New Object() {fields, MessageTemplateID}, Me.SOTransactionGP80OperationCompleted, userState)
        End Sub
        
        Private Sub OnSOTransactionGP80OperationCompleted(ByVal arg As Object)
            If (Not (Me.SOTransactionGP80CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the context captured when SOTransactionGP80Async was called.
                RaiseEvent SOTransactionGP80Completed(Me, New SOTransactionGP80CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/TrackingNumbersGP80", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TrackingNumbersGP80(ByVal fields As String, ByVal MessageTemplateID As String) As String()
            ' Another fields and template-ID pair of strings. This operation returns a string
            ' array like its two neighbours.
            Dim results() As Object = Me.Invoke("TrackingNumbersGP80", New Object() {fields, MessageTemplateID})
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub TrackingNumbersGP80Async(ByVal fields As String, ByVal MessageTemplateID As String)
            ' Forwards with a Nothing user state.
            Me.TrackingNumbersGP80Async(fields, MessageTemplateID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TrackingNumbersGP80Async(ByVal fields As String, ByVal MessageTemplateID As String, ByVal userState As Object)
            If (Me.TrackingNumbersGP80OperationCompleted Is Nothing) Then
                Me.TrackingNumbersGP80OperationCompleted = AddressOf Me.OnTrackingNumbersGP80OperationCompleted
            End If
            ' Both strings are sent unchanged, in the order fields then MessageTemplateID.
            Me.InvokeAsync("TrackingNumbersGP80", New Object() {fields, MessageTemplateID}, Me.TrackingNumbersGP80OperationCompleted, userState)
        End Sub
        
        Private Sub OnTrackingNumbersGP80OperationCompleted(ByVal arg As Object)
            If (Not (Me.TrackingNumbersGP80CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' TrackingNumbersGP80CompletedEventArgs receives the unconverted Results array.
                RaiseEvent TrackingNumbersGP80Completed(Me, New TrackingNumbersGP80CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/GenericTemplate", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GenericTemplate(ByVal TemplateName As String) As Char()
            ' A single-argument request carrying only the template name, with no field values or
            ' data.
            Dim results() As Object = Me.Invoke("GenericTemplate", New Object() {TemplateName})
            ' The result is a Char array that callers turn into text with New String.
            Return CType(results(0),Char())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GenericTemplateAsync(ByVal TemplateName As String)
            ' Supplies Nothing as userState.
            Me.GenericTemplateAsync(TemplateName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GenericTemplateAsync(ByVal TemplateName As String, ByVal userState As Object)
            If (Me.GenericTemplateOperationCompleted Is Nothing) Then
                Me.GenericTemplateOperationCompleted = AddressOf Me.OnGenericTemplateOperationCompleted
            End If
            ' A one-element argument array holding just TemplateName.
            Me.InvokeAsync("GenericTemplate", New Object() {TemplateName}, Me.GenericTemplateOperationCompleted, userState)
        End Sub
        
        Private Sub OnGenericTemplateOperationCompleted(ByVal arg As Object)
            If (Not (Me.GenericTemplateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when GenericTemplateCompleted has subscribers.
                RaiseEvent GenericTemplateCompleted(Me, New GenericTemplateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/GenericTemplate2", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GenericTemplate2(ByVal TemplateName As String, ByVal MessageTemplateID As Integer) As Char()
            ' GenericTemplate plus an Integer MessageTemplateID as the second argument.
            Dim results() As Object = Me.Invoke("GenericTemplate2", New Object() {TemplateName, MessageTemplateID})
            Return CType(results(0),Char())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GenericTemplate2Async(ByVal TemplateName As String, ByVal MessageTemplateID As Integer)
            ' Two-argument forwarder with no user state.
            Me.GenericTemplate2Async(TemplateName, MessageTemplateID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GenericTemplate2Async(ByVal TemplateName As String, ByVal MessageTemplateID As Integer, ByVal userState As Object)
            If (Me.GenericTemplate2OperationCompleted Is Nothing) Then
                Me.GenericTemplate2OperationCompleted = AddressOf Me.OnGenericTemplate2OperationCompleted
            End If
            ' TemplateName first, then the boxed Integer, as in the blocking call.
            Me.InvokeAsync("GenericTemplate2", New Object() {TemplateName, MessageTemplateID}, Me.GenericTemplate2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGenericTemplate2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GenericTemplate2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GenericTemplate2CompletedEventArgs wraps the Results array.
                RaiseEvent GenericTemplate2Completed(Me, New GenericTemplate2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/GenericTemplateWithData", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GenericTemplateWithData(ByVal TemplateName As String, ByVal ds As System.Data.DataSet) As Char()
            ' The DataSet is written into the request through its IXmlSerializable implementation,
            ' which includes its schema along with its rows, so request size grows with the data
            ' passed.
            Dim results() As Object = Me.Invoke("GenericTemplateWithData", New Object() {TemplateName, ds})
            ' Char array result, as in the other generic template calls.
            Return CType(results(0),Char())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GenericTemplateWithDataAsync(ByVal TemplateName As String, ByVal ds As System.Data.DataSet)
            ' Supplies Nothing as userState.
            Me.GenericTemplateWithDataAsync(TemplateName, ds, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GenericTemplateWithDataAsync(ByVal TemplateName As String, ByVal ds As System.Data.DataSet, ByVal userState As Object)
            If (Me.GenericTemplateWithDataOperationCompleted Is Nothing) Then
                Me.GenericTemplateWithDataOperationCompleted = AddressOf Me.OnGenericTemplateWithDataOperationCompleted
            End If
            ' The DataSet is serialized when the background request is sent, so changing it before
            ' completion can affect what the service receives.
            Me.InvokeAsync("GenericTemplateWithData", New Object() {TemplateName, ds}, Me.GenericTemplateWithDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnGenericTemplateWithDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.GenericTemplateWithDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the context captured when the async call started.
                RaiseEvent GenericTemplateWithDataCompleted(Me, New GenericTemplateWithDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/ETrackEvent", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ETrackEvent(ByVal eventName As String, ByVal sendingType As String, ByVal field As String)
            ' The operation returns nothing, so the Object array that Invoke returns is discarded.
            ' A fault still comes back to the caller as an exception from this call.
            Me.Invoke("ETrackEvent", New Object() {eventName, sendingType, field})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ETrackEventAsync(ByVal eventName As String, ByVal sendingType As String, ByVal field As String)
            ' Three-string forwarder with a Nothing user state.
            Me.ETrackEventAsync(eventName, sendingType, field, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ETrackEventAsync(ByVal eventName As String, ByVal sendingType As String, ByVal field As String, ByVal userState As Object)
            If (Me.ETrackEventOperationCompleted Is Nothing) Then
                Me.ETrackEventOperationCompleted = AddressOf Me.OnETrackEventOperationCompleted
            End If
            ' The callback for this void operation still runs on completion, so handlers learn of
            ' success or failure even though there is no result.
            Me.InvokeAsync("ETrackEvent", New Object() {eventName, sendingType, field}, Me.ETrackEventOperationCompleted, userState)
        End Sub
        
        Private Sub OnETrackEventOperationCompleted(ByVal arg As Object)
            If (Not (Me.ETrackEventCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no result to carry, the plain AsyncCompletedEventArgs is used instead of a
                ' typed class, so handlers can inspect only Error, Cancelled and UserState.
                RaiseEvent ETrackEventCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/ETrackEvent2", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ETrackEvent2(ByVal eventName As String, ByVal sendingType As String, ByVal field As String, ByVal inEmailAddressList As String)
            ' ETrackEvent with inEmailAddressList as a fourth string. Any splitting of that list
            ' into addresses is left to the service.
            Me.Invoke("ETrackEvent2", New Object() {eventName, sendingType, field, inEmailAddressList})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ETrackEvent2Async(ByVal eventName As String, ByVal sendingType As String, ByVal field As String, ByVal inEmailAddressList As String)
            ' Supplies Nothing as the user state.
            Me.ETrackEvent2Async(eventName, sendingType, field, inEmailAddressList, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ETrackEvent2Async(ByVal eventName As String, ByVal sendingType As String, ByVal field As String, ByVal inEmailAddressList As String, ByVal userState As Object)
            If (Me.ETrackEvent2OperationCompleted Is Nothing) Then
                Me.ETrackEvent2OperationCompleted = AddressOf Me.OnETrackEvent2OperationCompleted
            End If
            ' Four strings, in the same order as the blocking ETrackEvent2.
            Me.InvokeAsync("ETrackEvent2", New Object() {eventName, sendingType, field, inEmailAddressList}, Me.ETrackEvent2OperationCompleted, userState)
        End Sub
        
        Private Sub OnETrackEvent2OperationCompleted(ByVal arg As Object)
            If (Not (Me.ETrackEvent2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Like ETrackEvent, completion carries no result, only error, cancellation and
                ' state.
                RaiseEvent ETrackEvent2Completed(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/ETrackEvent3", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ETrackEvent3(ByVal eventName As String, ByVal sendingType As String, ByVal field As String, ByVal inEmailAddressList As String, ByVal allowThrowingExceptions As Boolean)
            ' allowThrowingExceptions is sent as an XML boolean, and any effect it has happens on
            ' the server. Faults and transport errors that do reach this client are still thrown
            ' by Invoke.
            Me.Invoke("ETrackEvent3", New Object() {eventName, sendingType, field, inEmailAddressList, allowThrowingExceptions})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ETrackEvent3Async(ByVal eventName As String, ByVal sendingType As String, ByVal field As String, ByVal inEmailAddressList As String, ByVal allowThrowingExceptions As Boolean)
            ' Five-argument forwarder with no user state.
            Me.ETrackEvent3Async(eventName, sendingType, field, inEmailAddressList, allowThrowingExceptions, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ETrackEvent3Async(ByVal eventName As String, ByVal sendingType As String, ByVal field As String, ByVal inEmailAddressList As String, ByVal allowThrowingExceptions As Boolean, ByVal userState As Object)
            If (Me.ETrackEvent3OperationCompleted Is Nothing) Then
                Me.ETrackEvent3OperationCompleted = AddressOf Me.OnETrackEvent3OperationCompleted
            End If
            ' The Boolean is boxed as the fifth element after the address list.
            Me.InvokeAsync("ETrackEvent3", New Object() {eventName, sendingType, field, inEmailAddressList, allowThrowingExceptions}, Me.ETrackEvent3OperationCompleted, userState)
        End Sub
        
        Private Sub OnETrackEvent3OperationCompleted(ByVal arg As Object)
            If (Not (Me.ETrackEvent3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Uses plain AsyncCompletedEventArgs, the same as the other ETrackEvent variants.
                RaiseEvent ETrackEvent3Completed(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/MassLabels", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MassLabels(ByVal LabelSet As String, ByVal keys() As String, ByVal values() As String, ByVal pageSize As Integer, ByVal page As Integer) As String()
            ' keys and values are sent as two separate string arrays, and the proxy does not check
            ' that their lengths match. pageSize and page pass through unchecked, so whether pages
            ' count from 0 or 1 is decided by the service.
            Dim results() As Object = Me.Invoke("MassLabels", New Object() {LabelSet, keys, values, pageSize, page})
            ' The labels come back as a string array for the requested page only.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub MassLabelsAsync(ByVal LabelSet As String, ByVal keys() As String, ByVal values() As String, ByVal pageSize As Integer, ByVal page As Integer)
            ' Forwards all five arguments and adds Nothing as userState.
            Me.MassLabelsAsync(LabelSet, keys, values, pageSize, page, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MassLabelsAsync(ByVal LabelSet As String, ByVal keys() As String, ByVal values() As String, ByVal pageSize As Integer, ByVal page As Integer, ByVal userState As Object)
            If (Me.MassLabelsOperationCompleted Is Nothing) Then
                Me.MassLabelsOperationCompleted = AddressOf Me.OnMassLabelsOperationCompleted
            End If
            ' The arrays are serialized when the request is sent, so they should not be changed
            ' until the call completes.
            Me.InvokeAsync("MassLabels", New Object() {LabelSet, keys, values, pageSize, page}, Me.MassLabelsOperationCompleted, userState)
        End Sub
        
        Private Sub OnMassLabelsOperationCompleted(ByVal arg As Object)
            If (Not (Me.MassLabelsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' MassLabelsCompletedEventArgs receives the Results array unchanged.
                RaiseEvent MassLabelsCompleted(Me, New MassLabelsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/massLabelsCount", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function massLabelsCount(ByVal LabelSet As String, ByVal keys() As String, ByVal values() As String) As Integer
            ' Sends the same LabelSet, keys and values as MassLabels, but without page arguments.
            Dim results() As Object = Me.Invoke("massLabelsCount", New Object() {LabelSet, keys, values})
            ' CType unboxes the Integer result. Under VB conversion rules, a Nothing here would
            ' become 0 rather than raise an error.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub massLabelsCountAsync(ByVal LabelSet As String, ByVal keys() As String, ByVal values() As String)
            ' Supplies Nothing as userState.
            Me.massLabelsCountAsync(LabelSet, keys, values, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub massLabelsCountAsync(ByVal LabelSet As String, ByVal keys() As String, ByVal values() As String, ByVal userState As Object)
            If (Me.massLabelsCountOperationCompleted Is Nothing) Then
                Me.massLabelsCountOperationCompleted = AddressOf Me.OnmassLabelsCountOperationCompleted
            End If
            ' Three-element request in the same order as the blocking massLabelsCount.
            Me.InvokeAsync("massLabelsCount", New Object() {LabelSet, keys, values}, Me.massLabelsCountOperationCompleted, userState)
        End Sub
        
        Private Sub OnmassLabelsCountOperationCompleted(ByVal arg As Object)
            If (Not (Me.massLabelsCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed args carry the Integer result inside the Results array.
                RaiseEvent massLabelsCountCompleted(Me, New massLabelsCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/SendNotificationEmail", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendNotificationEmail(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String) As String
            ' Subject, body and recipients are each sent as one string. Unlike the template
            ' operations, the reply is a single String rather than an array.
            Dim results() As Object = Me.Invoke("SendNotificationEmail", New Object() {eventName, msgSubject, msgBody, MessageRecipients})
            ' CType to String takes the single value returned in results(0).
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SendNotificationEmailAsync(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String)
            ' Four-string forwarder with a Nothing user state.
            Me.SendNotificationEmailAsync(eventName, msgSubject, msgBody, MessageRecipients, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendNotificationEmailAsync(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String, ByVal userState As Object)
            If (Me.SendNotificationEmailOperationCompleted Is Nothing) Then
                Me.SendNotificationEmailOperationCompleted = AddressOf Me.OnSendNotificationEmailOperationCompleted
            End If
            ' Argument order is eventName, msgSubject, msgBody, MessageRecipients; swapping
            ' subject and body would still compile.
            Me.InvokeAsync("SendNotificationEmail", New Object() {eventName, msgSubject, msgBody, MessageRecipients}, Me.SendNotificationEmailOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendNotificationEmailOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendNotificationEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' SendNotificationEmailCompletedEventArgs wraps the Results array holding the
                ' String reply.
                RaiseEvent SendNotificationEmailCompleted(Me, New SendNotificationEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/SendNotificationEmail2", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendNotificationEmail2(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String, ByVal MessageTemplateID As Integer) As String
            ' The first version's four strings plus an Integer MessageTemplateID in fifth place.
            Dim results() As Object = Me.Invoke("SendNotificationEmail2", New Object() {eventName, msgSubject, msgBody, MessageRecipients, MessageTemplateID})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SendNotificationEmail2Async(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String, ByVal MessageTemplateID As Integer)
            ' Supplies Nothing for userState.
            Me.SendNotificationEmail2Async(eventName, msgSubject, msgBody, MessageRecipients, MessageTemplateID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendNotificationEmail2Async(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String, ByVal MessageTemplateID As Integer, ByVal userState As Object)
            If (Me.SendNotificationEmail2OperationCompleted Is Nothing) Then
                Me.SendNotificationEmail2OperationCompleted = AddressOf Me.OnSendNotificationEmail2OperationCompleted
            End If
            ' Five-element array matching the blocking SendNotificationEmail2.
            Me.InvokeAsync("SendNotificationEmail2", New Object() {eventName, msgSubject, msgBody, MessageRecipients, MessageTemplateID}, Me.SendNotificationEmail2OperationCompleted, userState)
        End Sub
        
        Private Sub OnSendNotificationEmail2OperationCompleted(ByVal arg As Object)
            If (Not (Me.SendNotificationEmail2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when SendNotificationEmail2Completed has handlers.
                RaiseEvent SendNotificationEmail2Completed(Me, New SendNotificationEmail2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/SendNotificationEmail3", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendNotificationEmail3(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String, ByVal MessageTemplateID As Integer, ByVal AddMessageRecipients As Boolean) As String
            ' Adds the AddMessageRecipients Boolean after MessageTemplateID. How recipients
            ' combine is decided by the service; the proxy just sends the flag.
            Dim results() As Object = Me.Invoke("SendNotificationEmail3", New Object() {eventName, msgSubject, msgBody, MessageRecipients, MessageTemplateID, AddMessageRecipients})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SendNotificationEmail3Async(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String, ByVal MessageTemplateID As Integer, ByVal AddMessageRecipients As Boolean)
            ' Six-argument forwarder with no user state.
            Me.SendNotificationEmail3Async(eventName, msgSubject, msgBody, MessageRecipients, MessageTemplateID, AddMessageRecipients, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendNotificationEmail3Async(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String, ByVal MessageTemplateID As Integer, ByVal AddMessageRecipients As Boolean, ByVal userState As Object)
            If (Me.SendNotificationEmail3OperationCompleted Is Nothing) Then
                Me.SendNotificationEmail3OperationCompleted = AddressOf Me.OnSendNotificationEmail3OperationCompleted
            End If
            ' The Boolean is the sixth element, after the Integer template ID.
            Me.InvokeAsync("SendNotificationEmail3", New Object() {eventName, msgSubject, msgBody, MessageRecipients, MessageTemplateID, AddMessageRecipients}, Me.SendNotificationEmail3OperationCompleted, userState)
        End Sub
        
        Private Sub OnSendNotificationEmail3OperationCompleted(ByVal arg As Object)
            If (Not (Me.SendNotificationEmail3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the context captured when SendNotificationEmail3Async was called.
                RaiseEvent SendNotificationEmail3Completed(Me, New SendNotificationEmail3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/SendNotificationEmail4", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendNotificationEmail4(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String, ByVal MessageTemplateID As Integer, ByVal AddMessageRecipients As Boolean, ByVal attachment As String) As String
            ' Extends version 3 with attachment as a seventh string. The proxy reads no file and
            ' does no encoding; the string is sent exactly as given.
            Dim results() As Object = Me.Invoke("SendNotificationEmail4", New Object() {eventName, msgSubject, msgBody, MessageRecipients, MessageTemplateID, AddMessageRecipients, attachment})
            ' The result is a single String, as in the other email operations.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SendNotificationEmail4Async(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String, ByVal MessageTemplateID As Integer, ByVal AddMessageRecipients As Boolean, ByVal attachment As String)
            ' Supplies Nothing as userState.
            Me.SendNotificationEmail4Async(eventName, msgSubject, msgBody, MessageRecipients, MessageTemplateID, AddMessageRecipients, attachment, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendNotificationEmail4Async(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String, ByVal MessageTemplateID As Integer, ByVal AddMessageRecipients As Boolean, ByVal attachment As String, ByVal userState As Object)
            If (Me.SendNotificationEmail4OperationCompleted Is Nothing) Then
                Me.SendNotificationEmail4OperationCompleted = AddressOf Me.OnSendNotificationEmail4OperationCompleted
            End If
            ' Seven elements in the same order as the blocking SendNotificationEmail4.
            Me.InvokeAsync("SendNotificationEmail4", New Object() {eventName, msgSubject, msgBody, MessageRecipients, MessageTemplateID, AddMessageRecipients, attachment}, Me.SendNotificationEmail4OperationCompleted, userState)
        End Sub
        
        Private Sub OnSendNotificationEmail4OperationCompleted(ByVal arg As Object)
            If (Not (Me.SendNotificationEmail4CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' SendNotificationEmail4CompletedEventArgs receives the unconverted Results array.
                RaiseEvent SendNotificationEmail4Completed(Me, New SendNotificationEmail4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/UpdateIntegrationOut", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateIntegrationOut(ByVal eventName As String, ByVal sendingType As String, ByVal field As String) As String
            ' Takes the same three strings as ETrackEvent, but unlike that void operation it
            ' returns a String.
            Dim results() As Object = Me.Invoke("UpdateIntegrationOut", New Object() {eventName, sendingType, field})
            ' The single String reply is read from results(0).
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UpdateIntegrationOutAsync(ByVal eventName As String, ByVal sendingType As String, ByVal field As String)
            ' Three-string forwarder with a Nothing user state.
            Me.UpdateIntegrationOutAsync(eventName, sendingType, field, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateIntegrationOutAsync(ByVal eventName As String, ByVal sendingType As String, ByVal field As String, ByVal userState As Object)
            If (Me.UpdateIntegrationOutOperationCompleted Is Nothing) Then
                Me.UpdateIntegrationOutOperationCompleted = AddressOf Me.OnUpdateIntegrationOutOperationCompleted
            End If
            ' Same argument order as the blocking UpdateIntegrationOut.
            Me.InvokeAsync("UpdateIntegrationOut", New Object() {eventName, sendingType, field}, Me.UpdateIntegrationOutOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateIntegrationOutOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateIntegrationOutCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed args are used here, unlike ETrackEvent, because this operation returns a
                ' value.
                RaiseEvent UpdateIntegrationOutCompleted(Me, New UpdateIntegrationOutCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/GetPrinters", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPrinters() As System.Data.DataSet
            ' New Object(-1) {} is a zero-length array (upper bound -1), which is the argument
            ' list for an operation with no parameters.
            Dim results() As Object = Me.Invoke("GetPrinters", New Object(-1) {})
            ' The reply is deserialized into a DataSet, schema included.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPrintersAsync()
            ' The parameterless async form forwards Nothing as userState.
            Me.GetPrintersAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPrintersAsync(ByVal userState As Object)
            If (Me.GetPrintersOperationCompleted Is Nothing) Then
                Me.GetPrintersOperationCompleted = AddressOf Me.OnGetPrintersOperationCompleted
            End If
            ' Sends the same empty argument array as the blocking call.
            Me.InvokeAsync("GetPrinters", New Object(-1) {}, Me.GetPrintersOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPrintersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPrintersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GetPrintersCompletedEventArgs wraps the Results array holding the DataSet.
                RaiseEvent GetPrintersCompleted(Me, New GetPrintersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/GetPrintersByLocation", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPrintersByLocation(ByVal LocationID As Integer) As System.Data.DataSet
            ' LocationID is an Integer sent as-is, so 0 or a negative ID reaches the service
            ' unchecked.
            Dim results() As Object = Me.Invoke("GetPrintersByLocation", New Object() {LocationID})
            ' The result is a DataSet, like GetPrinters.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPrintersByLocationAsync(ByVal LocationID As Integer)
            ' Supplies Nothing as userState.
            Me.GetPrintersByLocationAsync(LocationID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPrintersByLocationAsync(ByVal LocationID As Integer, ByVal userState As Object)
            If (Me.GetPrintersByLocationOperationCompleted Is Nothing) Then
                Me.GetPrintersByLocationOperationCompleted = AddressOf Me.OnGetPrintersByLocationOperationCompleted
            End If
            ' A one-element array holding the boxed LocationID.
            Me.InvokeAsync("GetPrintersByLocation", New Object() {LocationID}, Me.GetPrintersByLocationOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPrintersByLocationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPrintersByLocationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when GetPrintersByLocationCompleted has subscribers.
                RaiseEvent GetPrintersByLocationCompleted(Me, New GetPrintersByLocationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/GetDocumentTemplatesByType", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDocumentTemplatesByType(ByVal TypeName As String) As System.Data.DataTable
            ' TypeName is sent as a string filter. Unlike the printer calls, the reply is a single
            ' DataTable rather than a DataSet.
            Dim results() As Object = Me.Invoke("GetDocumentTemplatesByType", New Object() {TypeName})
            ' The DataTable is read from results(0).
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetDocumentTemplatesByTypeAsync(ByVal TypeName As String)
            ' Forwards with a Nothing user state.
            Me.GetDocumentTemplatesByTypeAsync(TypeName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetDocumentTemplatesByTypeAsync(ByVal TypeName As String, ByVal userState As Object)
            If (Me.GetDocumentTemplatesByTypeOperationCompleted Is Nothing) Then
                Me.GetDocumentTemplatesByTypeOperationCompleted = AddressOf Me.OnGetDocumentTemplatesByTypeOperationCompleted
            End If
            ' A one-element array holding TypeName.
            Me.InvokeAsync("GetDocumentTemplatesByType", New Object() {TypeName}, Me.GetDocumentTemplatesByTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDocumentTemplatesByTypeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDocumentTemplatesByTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the context captured when the async call started.
                RaiseEvent GetDocumentTemplatesByTypeCompleted(Me, New GetDocumentTemplatesByTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SCOUT_eTrack_ws/notification/GetAllDocumentTemplates", RequestNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/SCOUT_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllDocumentTemplates() As System.Data.DataTable
            ' No parameters, so an empty argument array is sent, the same as for GetPrinters.
            Dim results() As Object = Me.Invoke("GetAllDocumentTemplates", New Object(-1) {})
            ' The reply is a DataTable, like GetDocumentTemplatesByType.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAllDocumentTemplatesAsync()
            ' The parameterless async form, with userState Nothing.
            Me.GetAllDocumentTemplatesAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAllDocumentTemplatesAsync(ByVal userState As Object)
            If (Me.GetAllDocumentTemplatesOperationCompleted Is Nothing) Then
                Me.GetAllDocumentTemplatesOperationCompleted = AddressOf Me.OnGetAllDocumentTemplatesOperationCompleted
            End If
            ' The empty argument array again, for the no-parameter operation.
            Me.InvokeAsync("GetAllDocumentTemplates", New Object(-1) {}, Me.GetAllDocumentTemplatesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllDocumentTemplatesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllDocumentTemplatesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GetAllDocumentTemplatesCompletedEventArgs receives the Results array holding the
                ' DataTable.
                RaiseEvent GetAllDocumentTemplatesCompleted(Me, New GetAllDocumentTemplatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base class, which cancels the pending asynchronous call started with
            ' the same userState object; that call's Completed event then reports Cancelled.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats a URL as local when its host is named localhost and its port is 1024 or higher.
        ''' The constructor and the Url setter use this to decide whether default credentials are
        ''' turned on or revoked.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL or String.Empty counts as not local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for a relative or malformed URL, so that exception
            ' reaches the constructor or the Url setter instead of a False result.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
        
        ''' <summary>
        ''' The base class calls this to create the request for every operation, on both the Invoke
        ''' and the InvokeAsync paths, so the header logic below covers all calls.
        ''' </summary>
        Protected Overrides Function GetWebRequest(ByVal uri As System.Uri) As System.Net.WebRequest
            ' The base request is cast to HttpWebRequest, so the Url must use an http or https
            ' scheme. Any other scheme produces a different request type, and the cast throws
            ' InvalidCastException.
            Dim webRequest As System.Net.HttpWebRequest = CType(MyBase.GetWebRequest(uri),System.Net.HttpWebRequest)
            ' Only with PreAuthenticate set is the Authorization header written in advance.
            ' Otherwise the request is returned untouched, and credentials are left to the normal
            ' challenge handling.
            If Me.PreAuthenticate Then
                ' Asks Credentials for a Basic credential for this exact URI. Credentials is
                ' dereferenced here, so it must be set whenever PreAuthenticate is True.
                Dim networkCredential As System.Net.NetworkCredential = Me.Credentials.GetCredential(uri, "Basic")
                If (Not (networkCredential) Is Nothing) Then
                    ' The value is the user name, a colon and the password, UTF-8 encoded and then
                    ' Base64 encoded. For user a and password b, the three bytes of a:b encode to
                    ' YTpi.
                    Dim credentials As Byte() = New System.Text.UTF8Encoding().GetBytes(((networkCredential.UserName + ":")  _
                                    + networkCredential.Password))
                    ' Setting the header directly sends the credentials with the first request,
                    ' without waiting for a 401 challenge from the server.
                    webRequest.Headers("Authorization") = ("Basic " _
                                + System.Convert.ToBase64String(credentials))
                Else
                    ' Throwing here, before anything is sent, makes a missing Basic credential
                    ' fail with ApplicationException instead of producing a request without the
                    ' header.
                    Throw New System.ApplicationException("No network credentials")
                End If
            End If
            ' The same request object comes back whether or not a header was added, so the base
            ' class sends it the same way in both cases.
            Return webRequest
        End Function
    End Class
    
End Namespace
