' Stand-in for the program's web service: notification.asmx: the label operations that
' Connector.Print calls, filling the label templates of Store with given or stored values.

<ServiceContract(Name:="notificationSoap", [Namespace]:=NotificationService.Ns)>
Public Class NotificationService
    Public Const Ns As String = "http://tempuri.org/SCOUT_eTrack_ws/notification"
    Private ReadOnly _store As Store

    Public Sub New(store As Store)
        _store = store
    End Sub

    ''' <summary>
    ''' Fills the template with the stored row whose column strToReplace holds strReplaceWith
    ''' (e.g. PartID 3: the part's fields); no such row is a fault.
    ''' </summary>
    <OperationContract(Action:=Ns & "/GenericTeplateSQLReplace")>
    Public Function GenericTeplateSQLReplace(TemplateName As String, strToReplace As String, strReplaceWith As String) As Char()
        SyncLock _store.Lock
            Dim template As String = FindTemplate(TemplateName)
            For Each t As TypeDef In _store.Stored.Values
                Dim c As ColumnDef = t.Column(If(strToReplace, ""))
                If c Is Nothing Then Continue For
                Dim row As Dictionary(Of String, String) = t.Rows.FirstOrDefault(Function(r) Store.CompareAs(r(c.Name), strReplaceWith, c.Type) = 0)
                If row IsNot Nothing Then Return Store.Fill(template, New Dictionary(Of String, String)(row, StringComparer.OrdinalIgnoreCase)).ToCharArray()
            Next
            Throw New FaultException(String.Format("No row with {0} '{1}'", strToReplace, strReplaceWith))
        End SyncLock
    End Function

    ''' <summary>The template as it is, placeholders left for the caller.</summary>
    <OperationContract(Action:=Ns & "/GenericTemplate")>
    Public Function GenericTemplate(TemplateName As String) As Char()
        SyncLock _store.Lock
            Return FindTemplate(TemplateName).ToCharArray()
        End SyncLock
    End Function

    <OperationContract(Action:=Ns & "/AssetTemplate")>
    Public Function AssetTemplate(SerialNumber As String, PONumber As String, PartNumber As String, FullUserName As String, WHName As String, TemplateName As String) As Char()
        Return FillWithPart(TemplateName, PartNumber, {"SerialNumber", SerialNumber, "PONumber", PONumber, "FullUserName", FullUserName, "WHName", WHName})
    End Function

    <OperationContract(Action:=Ns & "/ItemTemplate")>
    Public Function ItemTemplate(QTY As String, PONumber As String, PartNumber As String, FullUserName As String, WHName As String, TemplateName As String) As Char()
        Return FillWithPart(TemplateName, PartNumber, {"QTY", QTY, "PONumber", PONumber, "FullUserName", FullUserName, "WHName", WHName})
    End Function

    <OperationContract(Action:=Ns & "/LotTemplate")>
    Public Function LotTemplate(LotNumber As String, Qty As String, PONumber As String, PartNumber As String, FullUserName As String, WHName As String, TemplateName As String) As Char()
        Return FillWithPart(TemplateName, PartNumber, {"LotNumber", LotNumber, "Qty", Qty, "PONumber", PONumber, "FullUserName", FullUserName, "WHName", WHName})
    End Function

    <OperationContract(Action:=Ns & "/GenericParameterTemplate")>
    Public Function GenericParameterTemplate(TemplateName As String, FieldName As String, Value As String) As Char()
        SyncLock _store.Lock
            Dim values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            values(If(FieldName, "")) = If(Value, "")
            Return Store.Fill(FindTemplate(TemplateName), values).ToCharArray()
        End SyncLock
    End Function

    ''' <summary>
    ''' The document's label from the template of that id: {DocNumber, label text}.
    ''' </summary>
    <OperationContract(Action:=Ns & "/DocumentTemplate")>
    Public Function DocumentTemplate(DocumentID As String, MessageTemplateID As String) As String()
        SyncLock _store.Lock
            Dim name As String = _store.LabelTemplateIds.FirstOrDefault(Function(p) CStr(p.Value) = Trim(MessageTemplateID)).Key
            If name Is Nothing Then Throw New FaultException(String.Format("No template with id '{0}'", MessageTemplateID))
            Dim row As Dictionary(Of String, String) = _store.Stored("documents").Rows.FirstOrDefault(
                Function(r) Store.CompareAs(r("DocumentID"), DocumentID, "Integer") = 0)
            If row Is Nothing Then Throw New FaultException(String.Format("No document with DocumentID '{0}'", DocumentID))
            Return {row("DocNumber"), Store.Fill(_store.LabelTemplates(name), New Dictionary(Of String, String)(row, StringComparer.OrdinalIgnoreCase))}
        End SyncLock
    End Function

    Private Function FindTemplate(name As String) As String
        Dim text As String = Nothing
        If Not _store.LabelTemplates.TryGetValue(If(name, ""), text) Then
            Throw New FaultException(String.Format("No template named '{0}'", name))
        End If
        Return text
    End Function

    ''' <summary>
    ''' Fills the template with the given name/value pairs, the part number and, when a part is
    ''' named, the stored part's fields; a named part that is not stored is a fault.
    ''' </summary>
    Private Function FillWithPart(templateName As String, partNumber As String, pairs() As String) As Char()
        SyncLock _store.Lock
            Dim values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            If Not String.IsNullOrEmpty(partNumber) Then
                Dim part As Dictionary(Of String, String) = _store.Stored("parts").Rows.FirstOrDefault(
                    Function(r) String.Equals(r("PartName"), partNumber.Trim(), StringComparison.OrdinalIgnoreCase))
                If part Is Nothing Then Throw New FaultException(String.Format("Part '{0}' does not exist", partNumber))
                For Each p As KeyValuePair(Of String, String) In part
                    values(p.Key) = p.Value
                Next
            End If
            values("PartNumber") = If(partNumber, "")
            For i As Integer = 0 To pairs.Length - 2 Step 2
                values(pairs(i)) = If(pairs(i + 1), "")
            Next
            Return Store.Fill(FindTemplate(templateName), values).ToCharArray()
        End SyncLock
    End Function
End Class
