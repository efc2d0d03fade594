' Defines the data shapes exchanged with a SOAP-style web service, plus the event-argument
' wrappers that deliver the outcome of its asynchronous calls. ImportResult, FailedRow and
' JobTemplate are plain property bags that XmlSerializer fills from XML or writes to XML.
' ImportResult nests an array of FailedRow, and all three are bound to one XML namespace. Each
' CompletedEventArgs class receives an untyped results array with the call's exception, cancelled
' flag and user state. Its typed getters check for failure first and only then cast an element of
' that array.
Option Strict On
Option Explicit On


Namespace SCOUT_Dump
    
    ''' <summary>
    ''' These attributes put ImportResult in the service's XML namespace, mark it Serializable, and
    ''' let the debugger step over its accessors. No property carries an XmlElement attribute, so
    ''' each public property name, leading underscore included, is the XML element name. Renaming a
    ''' property therefore changes what is read and written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/SCOUT_eTrack_ws/Dump")>  _
    Public Class ImportResult
        
        ''' <summary>
        ''' The backing fields keep exactly what deserialization or a caller assigns. No accessor
        ''' validates anything, so a negative row index or an implausible count passes through
        ''' unchanged.
        ''' </summary>
        Private _lastRowProcessedField As Integer
        
        Private _rowsImportedField As Integer
        
        ''' <summary>
        ''' Array fields stay Nothing until something assigns them. Callers must test for Nothing
        ''' before looping over them or reading Length.
        ''' </summary>
        Private _generalMessagesField() As String
        
        Private _errorsField As Boolean
        
        Private _dailyImportLimitReachedField As Boolean
        
        ''' <summary>
        ''' Holds the per-row failure details, which serialize as FailedRow elements nested inside
        ''' the ImportResult XML.
        ''' </summary>
        Private _failedRowsField() As FailedRow
        
        '''<remarks/>
        Public Property _lastRowProcessed() As Integer
            Get
                ' Getters return the field itself. For the array-typed properties the caller
                ' therefore receives the same array instance, and changing its elements changes
                ' this object.
                Return Me._lastRowProcessedField
            End Get
            Set
                ' Setters assign without checks or change notification, so the serializer and
                ' callers may set members in any order.
                Me._lastRowProcessedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property _rowsImported() As Integer
            Get
                Return Me._rowsImportedField
            End Get
            Set
                Me._rowsImportedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property _generalMessages() As String()
            Get
                Return Me._generalMessagesField
            End Get
            Set
                Me._generalMessagesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property _errors() As Boolean
            Get
                Return Me._errorsField
            End Get
            Set
                Me._errorsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property _dailyImportLimitReached() As Boolean
            Get
                ' Both Boolean flags default to False. When their XML element is absent, the
                ' result reads the same as an explicit false.
                Return Me._dailyImportLimitReachedField
            End Get
            Set
                Me._dailyImportLimitReachedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property _failedRows() As FailedRow()
            Get
                Return Me._failedRowsField
            End Get
            Set
                ' Nothing here cross-checks this array against _errors or _rowsImported. A result
                ' can report errors with no failed rows, or the reverse, and consumers must
                ' reconcile the two themselves.
                Me._failedRowsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/SCOUT_eTrack_ws/Dump")>  _
    Public Class FailedRow
        
        ''' <summary>
        ''' The row number is stored as given. It is not tied to ImportResult's row counters or
        ''' checked for range.
        ''' </summary>
        Private _rowNumberField As Integer
        
        ''' <summary>
        ''' The two string arrays are independent of each other. Nothing ties their lengths together
        ''' or to any column count, and either may be Nothing.
        ''' </summary>
        Private _messagesField() As String
        
        Private _valuesField() As String
        
        ''' <summary>
        ''' Both flags default to False when the deserializer finds no element for them.
        ''' </summary>
        Private _retryRowIfUnchangedField As Boolean
        
        Private _recordChangeField As Boolean
        
        '''<remarks/>
        Public Property _rowNumber() As Integer
            Get
                Return Me._rowNumberField
            End Get
            Set
                Me._rowNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property _messages() As String()
            Get
                Return Me._messagesField
            End Get
            Set
                Me._messagesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property _values() As String()
            Get
                ' Returns the live array reference, so edits to the row's values made through it
                ' persist in this FailedRow.
                Return Me._valuesField
            End Get
            Set
                Me._valuesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property _retryRowIfUnchanged() As Boolean
            Get
                Return Me._retryRowIfUnchangedField
            End Get
            Set
                Me._retryRowIfUnchangedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property _recordChange() As Boolean
            Get
                Return Me._recordChangeField
            End Get
            Set
                Me._recordChangeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/SCOUT_eTrack_ws/Dump")>  _
    Public Class JobTemplate
        
        ''' <summary>
        ''' JobTemplate's string fields accept any text. Nothing limits dataType or direction to a
        ''' fixed set, and columns is held as one string with no parsing in this class.
        ''' </summary>
        Private columnsField As String
        
        Private dataTypeField As String
        
        Private directionField As String
        
        ''' <summary>
        ''' Defaults to False when not assigned.
        ''' </summary>
        Private doHeadersField As Boolean
        
        '''<remarks/>
        Public Property columns() As String
            Get
                Return Me.columnsField
            End Get
            Set
                Me.columnsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property dataType() As String
            Get
                Return Me.dataTypeField
            End Get
            Set
                Me.dataTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property direction() As String
            Get
                Return Me.directionField
            End Get
            Set
                Me.directionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property doHeaders() As Boolean
            Get
                Return Me.doHeadersField
            End Get
            Set
                Me.doHeadersField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the values handed to the constructor. Result reads element 0, so the array must
        ''' have at least one element once the call has succeeded.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Being Friend, this constructor can only be called from within this assembly. It forwards
        ''' exception, cancelled and userState to the base class, which exposes them as Error,
        ''' Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array reference without copying, so later changes to that array show
            ' through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ImportResult
            Get
                ' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error when
                ' the call failed, and an InvalidOperationException when it was cancelled. The
                ' cast below therefore runs only for a call that completed normally.
                Me.RaiseExceptionIfNecessary
                ' Option Strict forces this explicit cast from Object. A Nothing element yields
                ' Nothing, while an element of another type throws InvalidCastException.
                Return CType(Me.results(0),ImportResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ImportDelimited2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ImportResult
            Get
                ' Same guard as the other wrappers: reading Result after a failed or cancelled
                ' call throws instead of returning data.
                Me.RaiseExceptionIfNecessary
                ' Element 0 is cast to ImportResult and may be Nothing, so callers should check
                ' before reading its properties.
                Return CType(Me.results(0),ImportResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ImportDelimitedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String()
            Get
                ' Checks for failure or cancellation before touching the results array.
                Me.RaiseExceptionIfNecessary
                ' Returns the string array stored in element 0 without copying it.
                Return CType(Me.results(0),String())
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As Boolean
            Get
                ' Also checks for failure, so reading err after a failed call throws rather than
                ' quietly returning False.
                Me.RaiseExceptionIfNecessary
                ' Reads element 1, so this property needs a results array of at least two
                ' elements. A Nothing element converts to False under VB conversion rules.
                Return CType(Me.results(1),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ExportDelimitedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String()
            Get
                ' A failed or cancelled call throws here before the array is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As Boolean
            Get
                ' Second value of the call, taken from index 1. Like Result, it is guarded by the
                ' failure check.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ExportDelimitedFilteredCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String()
            Get
                ' Same failure check as the other wrappers.
                Me.RaiseExceptionIfNecessary
                ' Element 0 holds the string array, which may be Nothing.
                Return CType(Me.results(0),String())
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As Boolean
            Get
                ' Reads index 1. A results array with only one element would make this throw
                ' IndexOutOfRangeException.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws on failure or cancellation before converting.
                Me.RaiseExceptionIfNecessary
                ' Converting Nothing to Boolean gives False, so a missing value looks the same as
                ' a false result.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetImportExportQuotaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Raises any stored error before the DataSet is read.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element yields Nothing, and an element that is not a DataSet throws
                ' InvalidCastException.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetColumnInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Same guard; the DataSet is only read after a normal completion.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetDataTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Failure or cancellation surfaces here as an exception.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPrintersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Checks Error and Cancelled before the cast.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTemplateListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Raises the stored failure, if any, before returning data.
                Me.RaiseExceptionIfNecessary
                ' Returns the DataSet instance held in the array itself, so changes made to it by
                ' one handler are seen by any other reader of Result.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTemplateByNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As JobTemplate
            Get
                ' Throws on failure or cancellation.
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to JobTemplate. The cast yields Nothing when the element is
                ' Nothing, so callers should test before using the template.
                Return CType(Me.results(0),JobTemplate)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetWarehouseLocationIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Failure check precedes the conversion.
                Me.RaiseExceptionIfNecessary
                ' Converting Object to Integer goes through VB conversion rules. Nothing becomes
                ' 0, and a boxed value of another numeric type, such as 5.0 as a Double, converts
                ' to 5.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PartIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Double
            Get
                ' Same guard as the other typed getters.
                Me.RaiseExceptionIfNecessary
                ' Nothing becomes 0.0 here, so a zero Result cannot be told apart from a missing
                ' value.
                Return CType(Me.results(0),Double)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DocumentIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Double
            Get
                ' Throws for a failed or cancelled call instead of returning 0.
                Me.RaiseExceptionIfNecessary
                ' Converts element 0 to Double using VB rules, so a boxed Integer 7 reads back as
                ' 7.0.
                Return CType(Me.results(0),Double)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getMessageTemplateIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Checks for failure before reading element 0.
                Me.RaiseExceptionIfNecessary
                ' An Integer result where Nothing converts to 0, so callers cannot tell an empty
                ' result from an actual zero.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
End Namespace
