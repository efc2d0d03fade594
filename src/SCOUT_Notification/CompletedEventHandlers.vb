Option Strict Off
Option Explicit On

Namespace SCOUT_Notification
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GenericTemplate2CompletedEventHandler(ByVal sender As Object, ByVal e As GenericTemplate2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GenericTemplateCompletedEventHandler(ByVal sender As Object, ByVal e As GenericTemplateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GenericTemplateWithDataCompletedEventHandler(ByVal sender As Object, ByVal e As GenericTemplateWithDataCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GenericTeplateSQLReplace2CompletedEventHandler(ByVal sender As Object, ByVal e As GenericTeplateSQLReplace2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GenericTeplateSQLReplaceCompletedEventHandler(ByVal sender As Object, ByVal e As GenericTeplateSQLReplaceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetAllDocumentTemplatesCompletedEventHandler(ByVal sender As Object, ByVal e As GetAllDocumentTemplatesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetDocumentTemplatesByTypeCompletedEventHandler(ByVal sender As Object, ByVal e As GetDocumentTemplatesByTypeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetPrintersByLocationCompletedEventHandler(ByVal sender As Object, ByVal e As GetPrintersByLocationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetPrintersCompletedEventHandler(ByVal sender As Object, ByVal e As GetPrintersCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ItemTemplate2CompletedEventHandler(ByVal sender As Object, ByVal e As ItemTemplate2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ItemTemplateCompletedEventHandler(ByVal sender As Object, ByVal e As ItemTemplateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LotTemplate2CompletedEventHandler(ByVal sender As Object, ByVal e As LotTemplate2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub LotTemplateCompletedEventHandler(ByVal sender As Object, ByVal e As LotTemplateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub MassLabelsCompletedEventHandler(ByVal sender As Object, ByVal e As MassLabelsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub POReceiptGP80CompletedEventHandler(ByVal sender As Object, ByVal e As POReceiptGP80CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub SOTransactionGP80CompletedEventHandler(ByVal sender As Object, ByVal e As SOTransactionGP80CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub SendNotificationEmail2CompletedEventHandler(ByVal sender As Object, ByVal e As SendNotificationEmail2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub SendNotificationEmail3CompletedEventHandler(ByVal sender As Object, ByVal e As SendNotificationEmail3CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub SendNotificationEmail4CompletedEventHandler(ByVal sender As Object, ByVal e As SendNotificationEmail4CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub SendNotificationEmailCompletedEventHandler(ByVal sender As Object, ByVal e As SendNotificationEmailCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub TrackingNumbersGP80CompletedEventHandler(ByVal sender As Object, ByVal e As TrackingNumbersGP80CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub UpdateIntegrationOutCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateIntegrationOutCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub WorkOrderCompletedEventHandler(ByVal sender As Object, ByVal e As WorkOrderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub massLabelsCountCompletedEventHandler(ByVal sender As Object, ByVal e As massLabelsCountCompletedEventArgs)
    
End Namespace
