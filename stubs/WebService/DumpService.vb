' Stand-in for the program's web service: Dump.asmx: the operations the SCOUT_Dump.Dump proxy
' calls, served by SoapCore, on the rows held in Store.

''' <summary>One rejected row of an import or delete (element names as the proxy reads them).</summary>
<XmlType([Namespace]:=DumpService.Ns)>
Public Class FailedRow
    Public Property _rowNumber As Integer
    Public Property _messages As String()
    Public Property _values As String()
    Public Property _retryRowIfUnchanged As Boolean
    Public Property _recordChange As Boolean
End Class

''' <summary>The outcome of an import or delete batch.</summary>
<XmlType([Namespace]:=DumpService.Ns)>
Public Class ImportResult
    ''' <summary>Batch-relative index of the last row handled, -1 when none was.</summary>
    Public Property _lastRowProcessed As Integer = -1
    Public Property _rowsImported As Integer
    Public Property _generalMessages As String() = {}
    Public Property _errors As Boolean
    Public Property _dailyImportLimitReached As Boolean
    Public Property _failedRows As FailedRow() = {}
End Class

<ServiceContract(Name:="DumpSoap", [Namespace]:=DumpService.Ns)>
Public Class DumpService
    Public Const Ns As String = "http://tempuri.org/SCOUT_eTrack_ws/Dump"
    Private ReadOnly _store As Store

    Public Sub New(store As Store)
        _store = store
    End Sub

    <OperationContract(Action:=Ns & "/Test")>
    Public Function Test() As Boolean
        Return True
    End Function

    <OperationContract(Action:=Ns & "/GetDataTypes")>
    Public Function GetDataTypes(direction As String) As <XmlElement("GetDataTypesResult")> DataSet
        SyncLock _store.Lock
            Return Store.Table("DataTypes", {"DataType", "Description"},
                               _store.TypesFor(direction).Values.Select(Function(t) New Object() {t.Name, t.Description}))
        End SyncLock
    End Function

    ''' <summary>
    ''' Column name first, its type second, then required yes/no (the key columns). An unknown
    ''' data type gives no rows, so an import of it reaches ImportDelimited2 and its message.
    ''' </summary>
    <OperationContract(Action:=Ns & "/GetColumnInfo")>
    Public Function GetColumnInfo(dataType As String, direction As String) As <XmlElement("GetColumnInfoResult")> DataSet
        SyncLock _store.Lock
            Dim t As TypeDef = Nothing
            _store.TypesFor(direction).TryGetValue(If(dataType, ""), t)
            Return Store.Table("Columns", {"ColumnName", "Type", "required"}, If(t Is Nothing, Enumerable.Empty(Of Object()),
                               _store.ColumnsFor(t, direction).Select(Function(c) New Object() {c.Name, c.Type, If(c.Key, "yes", "no")})))
        End SyncLock
    End Function

    <OperationContract(Action:=Ns & "/GetImportExportQuota")>
    Public Function GetImportExportQuota() As <XmlElement("GetImportExportQuotaResult")> DataSet
        SyncLock _store.Lock
            Return Store.Table("Quota", {"Direction", "UsedToday", "DailyLimit", "Remaining"}, {
                New Object() {"Import", _store.ImportedToday, _store.DailyImportLimit, Math.Max(0, _store.DailyImportLimit - _store.ImportedToday)},
                New Object() {"Export", _store.ExportedToday, _store.DailyExportLimit, Math.Max(0, _store.DailyExportLimit - _store.ExportedToday)}})
        End SyncLock
    End Function

    <OperationContract(Action:=Ns & "/GetTemplateList")>
    Public Function GetTemplateList() As <XmlElement("GetTemplateListResult")> DataSet
        Return Store.Table("Templates", {"TemplateName", "DataType", "Direction"},
                           _store.JobTemplates.Select(Function(p) New Object() {p.Key, p.Value.dataType, p.Value.direction}))
    End Function

    ''' <summary>The named job template, or nothing (an empty result) when there is none.</summary>
    <OperationContract(Action:=Ns & "/GetTemplateByName")>
    Public Function GetTemplateByName(name As String) As JobTemplate
        Dim t As JobTemplate = Nothing
        _store.JobTemplates.TryGetValue(If(name, ""), t)
        Return t
    End Function

    <OperationContract(Action:=Ns & "/GetPrinters")>
    Public Function GetPrinters() As <XmlElement("GetPrintersResult")> DataSet
        Return Store.Table("Printers", {"PrinterName", "PrinterIP", "PrinterPort"},
                           {New Object() {_store.PrinterName, _store.PrinterIP, _store.PrinterPort}})
    End Function

    ''' <summary>
    ''' The stored rows as delimited lines of the asked columns, kept where every condition holds
    ''' and ordered by the order-by columns. On a bad request err is True and the lines are the
    ''' messages.
    ''' </summary>
    <OperationContract(Action:=Ns & "/ExportDelimitedFiltered")>
    Public Function ExportDelimitedFiltered(dataType As String, columns As String(), delimiter As String, ByRef err As Boolean, verbose As Boolean,
                                            whereColumns As String(), whereOperators As String(), whereValues As String(),
                                            orderByColumns As String(), orderByDirs As String(), delimiters As String()) As String()
        SyncLock _store.Lock
            Dim messages As New List(Of String)
            Dim t As TypeDef = Nothing
            If Not _store.Stored.TryGetValue(If(dataType, ""), t) Then
                err = True
                Return {String.Format("Unknown data type '{0}'", dataType)}
            End If
            whereColumns = If(whereColumns, {})
            whereOperators = If(whereOperators, {})
            whereValues = If(whereValues, {})
            orderByColumns = If(orderByColumns, {})
            orderByDirs = If(orderByDirs, {})
            Dim twoValues As String = If(delimiters IsNot Nothing AndAlso delimiters.Length > 0 AndAlso delimiters(0) <> "", delimiters(0), "%%%")
            Dim space As String = If(delimiters IsNot Nothing AndAlso delimiters.Length > 1 AndAlso delimiters(1) <> "", delimiters(1), "&&&")
            If String.IsNullOrEmpty(delimiter) Then delimiter = ","

            Dim cols As New List(Of ColumnDef)
            For Each name As String In If(columns, {})
                If t.Column(name) Is Nothing Then messages.Add(String.Format("Unknown column '{0}' of {1}", name, t.Name)) Else cols.Add(t.Column(name))
            Next
            For Each name As String In whereColumns.Concat(orderByColumns)
                If t.Column(name) Is Nothing Then messages.Add(String.Format("Unknown filter column '{0}' of {1}", name, t.Name))
            Next
            If whereOperators.Length <> whereColumns.Length OrElse whereValues.Length <> whereColumns.Length Then
                messages.Add("The where columns, operators and values differ in number")
            End If
            For Each op As String In whereOperators
                If Not {"=", "<>", "<", ">", "<=", ">=", "between"}.Contains(op.ToLowerInvariant()) Then messages.Add(String.Format("Unknown operator '{0}'", op))
            Next
            If messages.Count = 0 Then
                For i As Integer = 0 To whereColumns.Length - 1
                    If whereOperators(i).ToLowerInvariant() = "between" AndAlso Split(whereValues(i), twoValues).Length <> 2 Then
                        messages.Add(String.Format("'between' on {0} needs two values joined by {1}", whereColumns(i), twoValues))
                    End If
                Next
            End If
            If messages.Count > 0 Then
                err = True
                Return messages.ToArray()
            End If

            Dim found As IEnumerable(Of Dictionary(Of String, String)) = t.Rows.Where(Function(r) Enumerable.Range(0, whereColumns.Length).All(
                Function(i) Holds(r(t.Column(whereColumns(i)).Name), whereOperators(i).ToLowerInvariant(), whereValues(i).Replace(space, " "),
                                  twoValues, t.Column(whereColumns(i)).Type)))
            Dim ordered As IOrderedEnumerable(Of Dictionary(Of String, String)) = Nothing
            For i As Integer = 0 To orderByColumns.Length - 1
                Dim c As ColumnDef = t.Column(orderByColumns(i))
                Dim cmp As New ValueComparer(c.Type)
                Dim desc As Boolean = i < orderByDirs.Length AndAlso orderByDirs(i).ToUpperInvariant() = "DESC"
                Dim key As Func(Of Dictionary(Of String, String), String) = Function(r) r(c.Name)
                If ordered Is Nothing Then
                    ordered = If(desc, found.OrderByDescending(key, cmp), found.OrderBy(key, cmp))
                Else
                    ordered = If(desc, ordered.ThenByDescending(key, cmp), ordered.ThenBy(key, cmp))
                End If
            Next
            Dim lines As List(Of String) = If(ordered, found).Select(
                Function(r) String.Join(delimiter, cols.Select(Function(c) Quote(r(c.Name), delimiter)))).ToList()

            If _store.ExportedToday + lines.Count > _store.DailyExportLimit Then
                err = True
                Return {String.Format("Daily export limit of {0} rows reached: {1} rows asked, {2} left today",
                                      _store.DailyExportLimit, lines.Count, _store.DailyExportLimit - _store.ExportedToday)}
            End If
            _store.ExportedToday += lines.Count
            err = False
            Return lines.ToArray()
        End SyncLock
    End Function

    ''' <summary>
    ''' Upserts each row by its key. A row that does not fit comes back in _failedRows; an item
    ''' whose part does not exist yet is marked for retry; at the daily limit it stops.
    ''' </summary>
    <OperationContract(Action:=Ns & "/ImportDelimited2")>
    Public Function ImportDelimited2(dataType As String, columns As String(), rows As String()()) As ImportResult
        Return RunBatch(dataType, "Import", columns, rows, AddressOf ImportRow)
    End Function

    ''' <summary>Removes rows by key; a key that is not stored is a failed row.</summary>
    <OperationContract(Action:=Ns & "/Delete")>
    Public Function Delete(dataType As String, columns As String(), rows As String()()) As ImportResult
        Return RunBatch(dataType, "Delete", columns, rows, AddressOf DeleteRow)
    End Function

    <OperationContract(Action:=Ns & "/PartID")>
    Public Function PartID(partName As String) As Double
        Return CDbl(FindByName("parts", "PartName", partName)("PartID"))
    End Function

    <OperationContract(Action:=Ns & "/DocumentID")>
    Public Function DocumentID(documentNumber As String) As Double
        Return CDbl(FindByName("documents", "DocNumber", documentNumber)("DocumentID"))
    End Function

    <OperationContract(Action:=Ns & "/getMessageTemplateID")>
    Public Function getMessageTemplateID(templateName As String) As Integer
        Dim id As Integer
        If Not _store.LabelTemplateIds.TryGetValue(If(templateName, ""), id) Then
            Throw New FaultException(String.Format("No template named '{0}'", templateName))
        End If
        Return id
    End Function

    Private Function FindByName(type As String, column As String, value As String) As Dictionary(Of String, String)
        SyncLock _store.Lock
            Dim row As Dictionary(Of String, String) = _store.Stored(type).Rows.FirstOrDefault(
                Function(r) String.Equals(r(column).TrimEnd(), If(value, "").TrimEnd(), StringComparison.OrdinalIgnoreCase))
            If row Is Nothing Then Throw New FaultException(String.Format("No {0} row with {1} '{2}'", type, column, value))
            Return row
        End SyncLock
    End Function

    ''' <summary>
    ''' Checks the request, then hands each row to handle (which returns its messages and whether to
    ''' retry it), counting what it did against the daily import limit.
    ''' </summary>
    Private Function RunBatch(dataType As String, direction As String, columns As String(), rows As String()(),
                              handle As Func(Of TypeDef, Dictionary(Of String, String), FailedRow, Boolean)) As ImportResult
        SyncLock _store.Lock
            Dim result As New ImportResult
            Dim general As New List(Of String)
            Dim failed As New List(Of FailedRow)
            Dim t As TypeDef = Nothing
            columns = If(columns, {})
            If Not _store.Stored.TryGetValue(If(dataType, ""), t) Then
                general.Add(String.Format("Unknown data type '{0}'", dataType))
            Else
                For Each c As String In columns
                    ' Delete matches by the key alone but takes rows with other columns too.
                    If t.Column(c) Is Nothing OrElse (direction = "Import" AndAlso t.Column(c).Generated) Then
                        general.Add(String.Format("Column '{0}' can not be used to {1} {2}", c, direction.ToLower(), t.Name))
                    End If
                Next
                For Each k As ColumnDef In t.KeyColumns
                    If Not columns.Contains(k.Name, StringComparer.OrdinalIgnoreCase) Then general.Add(String.Format("Missing required column '{0}'", k.Name))
                Next
            End If

            If general.Count = 0 Then
                rows = If(rows, {})
                For i As Integer = 0 To rows.Length - 1
                    If _store.ImportedToday >= _store.DailyImportLimit Then
                        result._dailyImportLimitReached = True
                        general.Add(String.Format("Daily import limit of {0} rows reached", _store.DailyImportLimit))
                        Exit For
                    End If
                    Dim values() As String = If(rows(i), {})
                    Dim fr As New FailedRow With {._rowNumber = i, ._values = values}
                    Dim msgs As New List(Of String)
                    If values.Length <> columns.Length Then
                        msgs.Add(String.Format("Expected {0} values, got {1}", columns.Length, values.Length))
                    Else
                        Dim row As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                        For j As Integer = 0 To columns.Length - 1
                            Dim c As ColumnDef = t.Column(columns(j))
                            Dim v As String = If(values(j), "").Trim()
                            row(c.Name) = v
                            If c.Key AndAlso v = "" Then
                                msgs.Add(String.Format("{0} is required", c.Name))
                            ElseIf Not Store.IsOfType(v, c.Type) Then
                                msgs.Add(String.Format("{0}: '{1}' is not a {2}", c.Name, v, c.Type))
                            End If
                        Next
                        If msgs.Count = 0 Then
                            fr._messages = {}
                            If handle(t, row, fr) Then
                                result._rowsImported += 1
                                _store.ImportedToday += 1
                            End If
                            msgs.AddRange(fr._messages)
                        End If
                    End If
                    If msgs.Count > 0 Then
                        fr._messages = msgs.ToArray()
                        failed.Add(fr)
                    End If
                    result._lastRowProcessed = i
                Next
            End If
            result._failedRows = failed.ToArray()
            result._generalMessages = general.ToArray()
            result._errors = general.Count > 0 OrElse failed.Count > 0
            Return result
        End SyncLock
    End Function

    ''' <summary>
    ''' Upserts one checked row; an item needs its part (else it is to be retried).
    ''' </summary>
    Private Function ImportRow(t As TypeDef, row As Dictionary(Of String, String), fr As FailedRow) As Boolean
        If t.Name = "items" AndAlso Not _store.Stored("parts").Rows.Any(
            Function(p) String.Equals(p("PartName"), row("PartName"), StringComparison.OrdinalIgnoreCase)) Then
            fr._messages = {String.Format("Part '{0}' does not exist", row("PartName"))}
            fr._retryRowIfUnchanged = True
            Return False
        End If
        Dim stored As Dictionary(Of String, String) = t.FindRow(row)
        If stored Is Nothing Then
            stored = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each c As ColumnDef In t.Columns
                stored(c.Name) = If(c.Generated, CStr(t.NextId), "")
            Next
            t.NextId += 1
            t.Rows.Add(stored)
        End If
        For Each p As KeyValuePair(Of String, String) In row
            stored(p.Key) = p.Value
        Next
        Return True
    End Function

    Private Function DeleteRow(t As TypeDef, row As Dictionary(Of String, String), fr As FailedRow) As Boolean
        Dim stored As Dictionary(Of String, String) = t.FindRow(row)
        If stored Is Nothing Then
            fr._messages = {String.Format("No {0} row with {1}", t.Name, String.Join(", ", t.KeyColumns.Select(Function(k) k.Name & " '" & row(k.Name) & "'")))}
            Return False
        End If
        t.Rows.Remove(stored)
        Return True
    End Function

    ''' <summary>Whether a stored value meets one where-condition.</summary>
    Private Shared Function Holds(value As String, op As String, operand As String, twoValues As String, type As String) As Boolean
        If op = "between" Then
            Dim bounds() As String = Split(operand, twoValues)
            Return Store.CompareAs(value, bounds(0), type) >= 0 AndAlso Store.CompareAs(value, bounds(1), type) <= 0
        End If
        Dim c As Integer = Store.CompareAs(value, operand, type)
        Select Case op
            Case "=" : Return c = 0
            Case "<>" : Return c <> 0
            Case "<" : Return c < 0
            Case ">" : Return c > 0
            Case "<=" : Return c <= 0
        End Select
        Return c >= 0
    End Function

    ''' <summary>Quotes a value that holds the delimiter, a quote or a line break.</summary>
    Private Shared Function Quote(value As String, delimiter As String) As String
        If value.Contains(delimiter) OrElse value.Contains("""") OrElse value.Contains(vbCr) OrElse value.Contains(vbLf) Then
            Return """" & value.Replace("""", """""") & """"
        End If
        Return value
    End Function

    Private Class ValueComparer
        Implements IComparer(Of String)
        Private ReadOnly _type As String
        Public Sub New(type As String)
            _type = type
        End Sub
        Public Function Compare(x As String, y As String) As Integer Implements IComparer(Of String).Compare
            Return Store.CompareAs(x, y, _type)
        End Function
    End Class
End Class
