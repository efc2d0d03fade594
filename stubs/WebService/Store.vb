' Stand-in for the program's web service: the catalogue of data types, the in-memory rows,
' the daily quota and the templates that DumpService and NotificationService work on.

''' <summary>
''' One column of a data type. Key columns are "required" in GetColumnInfo and identify a row;
''' generated columns (PartID, DocumentID) are numbered by the store and only exported.
''' </summary>
Public Class ColumnDef
    Public Name As String
    Public Type As String
    Public Key As Boolean
    Public Generated As Boolean
End Class

''' <summary>
''' A data type: its columns and, for the stored types, its rows (column name to value).
''' </summary>
Public Class TypeDef
    Public Name As String
    Public Description As String
    Public Columns As New List(Of ColumnDef)
    Public Rows As New List(Of Dictionary(Of String, String))
    Public NextId As Integer = 1

    ''' <summary>
    ''' Builds a type from "Name:Type[:key|:id],..." so the catalogue below stays readable.
    ''' </summary>
    Public Sub New(name As String, description As String, spec As String)
        Me.Name = name
        Me.Description = description
        For Each part As String In spec.Split(","c)
            Dim bits() As String = part.Split(":"c)
            Columns.Add(New ColumnDef With {.Name = bits(0), .Type = bits(1),
                         .Key = bits.Length > 2 AndAlso bits(2) = "key",
                         .Generated = bits.Length > 2 AndAlso bits(2) = "id"})
        Next
    End Sub

    Public Function Column(name As String) As ColumnDef
        Return Columns.FirstOrDefault(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
    End Function

    Public ReadOnly Property KeyColumns As List(Of ColumnDef)
        Get
            Return Columns.Where(Function(c) c.Key).ToList()
        End Get
    End Property

    ''' <summary>
    ''' The stored row whose key columns match the given values (trailing spaces and case ignored,
    ''' as FindChanges keys rows), or Nothing.
    ''' </summary>
    Public Function FindRow(keyValues As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Return Rows.FirstOrDefault(Function(r) KeyColumns.All(Function(k) String.Equals(
            If(r(k.Name), "").TrimEnd(), If(keyValues(k.Name), "").TrimEnd(), StringComparison.OrdinalIgnoreCase)))
    End Function
End Class

''' <summary>
''' A job template as frmJob2 turns it into a job (same element names as the proxy's JobTemplate).
''' </summary>
<XmlType([Namespace]:=DumpService.Ns)>
Public Class JobTemplate
    Public Property columns As String
    Public Property dataType As String
    Public Property direction As String
    Public Property doHeaders As Boolean
End Class

''' <summary>
''' All data of the stand-in, shared by both services; every access takes the lock.
''' </summary>
Public Class Store
    Public ReadOnly Lock As New Object
    ''' <summary>Types that hold rows: Import, Export and Delete.</summary>
    Public ReadOnly Stored As New Dictionary(Of String, TypeDef)(StringComparer.OrdinalIgnoreCase)
    ''' <summary>Label types of Print jobs, with the columns Connector.Print reads.</summary>
    Public ReadOnly Labels As New Dictionary(Of String, TypeDef)(StringComparer.OrdinalIgnoreCase)
    ''' <summary>Label templates (CPCL with {Field} placeholders) by name, and their ids.</summary>
    Public ReadOnly LabelTemplates As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public ReadOnly LabelTemplateIds As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
    Public ReadOnly JobTemplates As New Dictionary(Of String, JobTemplate)(StringComparer.OrdinalIgnoreCase)

    Public ReadOnly DailyImportLimit As Integer
    Public ReadOnly DailyExportLimit As Integer
    Public ReadOnly PrinterName As String
    Public ReadOnly PrinterIP As String
    Public ReadOnly PrinterPort As Integer

    Private _day As Date = Date.Today
    Private _importedToday As Integer
    Private _exportedToday As Integer

    Public Sub New(config As IConfiguration)
        Dim cfg As IConfigurationSection = config.GetSection("Stub")
        DailyImportLimit = cfg.GetValue("DailyImportLimit", 1000)
        DailyExportLimit = cfg.GetValue("DailyExportLimit", 5000)
        PrinterName = cfg.GetValue("PrinterName", "LabelPrinter")
        PrinterIP = cfg.GetValue("PrinterIP", "127.0.0.1")
        PrinterPort = cfg.GetValue("PrinterPort", 9100)

        For Each t As TypeDef In {
            New TypeDef("parts", "Parts", "PartName:String:key,Description:String,Cost:Decimal,PartID:Integer:id"),
            New TypeDef("items", "Stock of a part in a bin", "Bin:String:key,PartName:String:key,QTY:Integer,PONumber:String"),
            New TypeDef("documents", "Pick documents", "DocNumber:String:key,Customer:String,ShipDate:DateTime,Status:String,DocumentID:Integer:id")}
            Stored(t.Name) = t
        Next
        For Each t As TypeDef In {
            New TypeDef("PartLabel", "Part label", "PartName:String:key"),
            New TypeDef("WHLabel", "Bin label", "Bin:String:key"),
            New TypeDef("AssetLabel", "Asset label", "SerialNumber:String:key,PONumber:String,PartName:String,Bin:String"),
            New TypeDef("ItemLabel", "Item label", "PartName:String:key,QTY:Integer,PONumber:String,Bin:String"),
            New TypeDef("LotLabel", "Lot label", "LotNumber:String:key,QTY:Integer,PONumber:String,PartName:String,Bin:String"),
            New TypeDef("OtherLabel", "Numbered label", "Number:String:key"),
            New TypeDef("PickLabel", "Pick document label", "DocNumber:String:key")}
            Labels(t.Name) = t
        Next

        Dim head As String = "! 0 200 200 300 1" & vbCrLf & "PAGE-WIDTH 600" & vbCrLf
        Dim tail As String = "FORM" & vbCrLf & "PRINT" & vbCrLf
        AddLabel("PartLabel", head & "TEXT 4 0 30 30 {PartName}" & vbCrLf & "TEXT 7 0 30 90 {Description}" & vbCrLf &
                 "TEXT 7 0 30 120 ID {PartID} COST {Cost}" & vbCrLf & "BARCODE 128 1 1 60 30 160 {PartName}" & vbCrLf & tail)
        AddLabel("WHLabel", head & "TEXT 4 0 30 30 BIN {WHName}" & vbCrLf & "BARCODE 128 1 1 60 30 100 {WHName}" & vbCrLf & tail)
        AddLabel("AssetLabel", head & "TEXT 4 0 30 30 {PartNumber}" & vbCrLf & "TEXT 7 0 30 90 SN {SerialNumber} PO {PONumber} BIN {WHName}" & vbCrLf &
                 "BARCODE 128 1 1 60 30 130 {SerialNumber}" & vbCrLf & tail)
        AddLabel("ItemLabel", head & "TEXT 4 0 30 30 {PartNumber}" & vbCrLf & "TEXT 7 0 30 90 QTY {QTY} PO {PONumber} BIN {WHName}" & vbCrLf &
                 "BARCODE 128 1 1 60 30 130 {PartNumber}" & vbCrLf & tail)
        AddLabel("LotLabel", head & "TEXT 4 0 30 30 LOT {LotNumber}" & vbCrLf & "TEXT 7 0 30 90 {PartNumber} QTY {Qty} PO {PONumber} BIN {WHName}" & vbCrLf &
                 "BARCODE 128 1 1 60 30 130 {LotNumber}" & vbCrLf & tail)
        AddLabel("OtherLabel", head & "TEXT 4 0 30 30 {Number}" & vbCrLf & "BARCODE 128 1 1 60 30 90 {Number}" & vbCrLf & tail)
        AddLabel("PickLabel", head & "TEXT 4 0 30 30 PICK {DocNumber}" & vbCrLf & "TEXT 7 0 30 90 {Customer} SHIP {ShipDate} {Status}" & vbCrLf &
                 "BARCODE 128 1 1 60 30 130 {DocNumber}" & vbCrLf & tail)

        AddJob("Import parts", "parts", "Import", "PartName,Description,Cost")
        AddJob("Export parts", "parts", "Export", "PartName,Description,Cost,PartID")
        AddJob("Import items", "items", "Import", "Bin,PartName,QTY,PONumber")
        AddJob("Print part labels", "PartLabel", "Print", "PartName")
    End Sub

    Private Sub AddLabel(name As String, text As String)
        LabelTemplateIds(name) = LabelTemplates.Count + 1
        LabelTemplates(name) = text
    End Sub

    Private Sub AddJob(name As String, dataType As String, direction As String, columns As String)
        JobTemplates(name) = New JobTemplate With {.columns = columns, .dataType = dataType, .direction = direction, .doHeaders = True}
    End Sub

    ''' <summary>
    ''' The counts of today; a new day starts them again at 0.
    ''' </summary>
    Private Sub RollDay()
        If Date.Today <> _day Then
            _day = Date.Today
            _importedToday = 0
            _exportedToday = 0
        End If
    End Sub

    ''' <summary>Rows imported or deleted today (both count against the import limit).</summary>
    Public Property ImportedToday As Integer
        Get
            RollDay()
            Return _importedToday
        End Get
        Set(value As Integer)
            RollDay()
            _importedToday = value
        End Set
    End Property

    Public Property ExportedToday As Integer
        Get
            RollDay()
            Return _exportedToday
        End Get
        Set(value As Integer)
            RollDay()
            _exportedToday = value
        End Set
    End Property

    ''' <summary>
    ''' The types of one direction: stored types for Import/Export/Delete, label types for Print.
    ''' </summary>
    Public Function TypesFor(direction As String) As Dictionary(Of String, TypeDef)
        Select Case If(direction, "").ToLowerInvariant()
            Case "import", "export", "delete"
                Return Stored
            Case "print"
                Return Labels
        End Select
        Throw New FaultException(String.Format("Unknown direction '{0}'", direction))
    End Function

    ''' <summary>
    ''' The columns a direction offers: Import leaves out generated ids, Delete offers the key only.
    ''' </summary>
    Public Function ColumnsFor(t As TypeDef, direction As String) As IEnumerable(Of ColumnDef)
        Select Case direction.ToLowerInvariant()
            Case "import"
                Return t.Columns.Where(Function(c) Not c.Generated)
            Case "delete"
                Return t.KeyColumns
        End Select
        Return t.Columns
    End Function

    ''' <summary>
    ''' Whether text is a value of the column type ("" is, for any type).
    ''' </summary>
    Public Shared Function IsOfType(value As String, type As String) As Boolean
        If value = "" Then Return True
        Select Case type
            Case "Integer"
                Return Integer.TryParse(value, NumberStyles.Integer, CultureInfo.InvariantCulture, Nothing)
            Case "Decimal"
                Return Decimal.TryParse(value, NumberStyles.Number, CultureInfo.InvariantCulture, Nothing)
            Case "DateTime"
                Return Date.TryParse(value, CultureInfo.InvariantCulture, DateTimeStyles.None, Nothing)
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Compares two values as the column type when both parse as it, else as text (case ignored).
    ''' </summary>
    Public Shared Function CompareAs(a As String, b As String, type As String) As Integer
        a = If(a, "")
        b = If(b, "")
        If a <> "" AndAlso b <> "" Then
            Select Case type
                Case "Integer", "Decimal"
                    Dim x, y As Decimal
                    If Decimal.TryParse(a, NumberStyles.Number, CultureInfo.InvariantCulture, x) AndAlso
                       Decimal.TryParse(b, NumberStyles.Number, CultureInfo.InvariantCulture, y) Then Return x.CompareTo(y)
                Case "DateTime"
                    Dim x, y As Date
                    If Date.TryParse(a, CultureInfo.InvariantCulture, DateTimeStyles.None, x) AndAlso
                       Date.TryParse(b, CultureInfo.InvariantCulture, DateTimeStyles.None, y) Then Return x.CompareTo(y)
            End Select
        End If
        Return String.Compare(a, b, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' A one-table DataSet, as the proxies read it (schema and diffgram).
    ''' </summary>
    Public Shared Function Table(name As String, columns() As String, rows As IEnumerable(Of Object())) As DataSet
        Dim dt As New DataTable(name)
        For Each c As String In columns
            dt.Columns.Add(c, GetType(String))
        Next
        For Each r As Object() In rows
            dt.Rows.Add(r)
        Next
        Dim ds As New DataSet("NewDataSet")
        ds.Tables.Add(dt)
        Return ds
    End Function

    ''' <summary>
    ''' Puts values into the {Field} placeholders of a template; unknown fields stay as they are.
    ''' </summary>
    Public Shared Function Fill(template As String, values As Dictionary(Of String, String)) As String
        Return Regex.Replace(template, "\{(\w+)\}", Function(m) If(values.ContainsKey(m.Groups(1).Value), values(m.Groups(1).Value), m.Value))
    End Function
End Class
