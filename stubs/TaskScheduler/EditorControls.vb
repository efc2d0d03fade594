' Stand-in for the Task Scheduler editor controls (CustomComboBox, DropDownCheckList,
' ListControlItem, TextValueItem) that the scheduler form uses: plain WinForms controls.

Namespace Microsoft.Win32.TaskScheduler

    Public Class TextValueItem(Of T)
        Public Property Text As String
        Public Property Value As T

        Public Sub New(text As String, value As T)
            Me.Text = text
            Me.Value = value
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class ListControlItem
        Inherits TextValueItem(Of Object)

        Public Sub New(text As String, Optional value As Object = Nothing)
            MyBase.New(text, value)
        End Sub
    End Class

    ''' <summary>
    ''' A read-only text box with a button; either drops down the control the subclass gives to
    ''' SetDropDownControl, sized as DropDownSizeMode says.
    ''' </summary>
    Public Class CustomComboBox
        Inherits UserControl

        Public Enum SizeMode
            UseComboSize
            UseControlSize
            UseDropDownSize
        End Enum

        Private ReadOnly _textBox As New TextBox With {.ReadOnly = True, .Dock = DockStyle.Fill, .BackColor = SystemColors.Window}
        Private ReadOnly _button As New Button With {.Text = "v", .Dock = DockStyle.Right, .Width = 22}
        Private ReadOnly _dropDown As New ToolStripDropDown With {.Padding = Padding.Empty}
        Private _host As ToolStripControlHost

        ''' <summary>
        ''' Kept for the designer; the drop-down is not resizable here.
        ''' </summary>
        Public Property AllowResizeDropDown As Boolean
        Public Property ControlSize As Size
        Public Property DropDownSizeMode As SizeMode = SizeMode.UseComboSize
        Public Property DropSize As Size = New Size(121, 106)

        Public Sub New()
            Controls.Add(_textBox)
            Controls.Add(_button)
            AddHandler _button.Click, AddressOf ShowDropDown
            AddHandler _textBox.Click, AddressOf ShowDropDown
        End Sub

        Protected Sub SetDropDownControl(ctl As Control)
            _host = New ToolStripControlHost(ctl) With {.Margin = Padding.Empty, .Padding = Padding.Empty, .AutoSize = False}
            _dropDown.Items.Add(_host)
        End Sub

        Protected Sub SetDisplayText(text As String)
            _textBox.Text = text
        End Sub

        Private Sub ShowDropDown(sender As Object, e As EventArgs)
            Select Case DropDownSizeMode
                Case SizeMode.UseControlSize
                    _host.Size = ControlSize
                Case SizeMode.UseDropDownSize
                    _host.Size = DropSize
                Case Else
                    _host.Size = New Size(Width, DropSize.Height)
            End Select
            _dropDown.Show(Me, New Point(0, Height))
        End Sub
    End Class

    ''' <summary>
    ''' A drop-down list of check boxes. Every change of the checks, by the user or by code, raises
    ''' SelectedIndexChanged and SelectedItemsChanged.
    ''' </summary>
    Public Class DropDownCheckList
        Inherits CustomComboBox

        Private ReadOnly _list As New CheckedListBox With {.CheckOnClick = True, .BorderStyle = BorderStyle.None, .IntegralHeight = False}
        Private _updating As Boolean = False

        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedItemsChanged As EventHandler

        Public Sub New()
            SetDropDownControl(_list)
            AddHandler _list.ItemCheck, AddressOf List_ItemCheck
        End Sub

        Public ReadOnly Property Items As CheckedListBox.ObjectCollection
            Get
                Return _list.Items
            End Get
        End Property

        Public Property MultiColumnList As Boolean
            Get
                Return _list.MultiColumn
            End Get
            Set(value As Boolean)
                _list.MultiColumn = value
            End Set
        End Property

        ''' <summary>
        ''' The checked items, in list order.
        ''' </summary>
        Public ReadOnly Property SelectedItems As ListControlItem()
            Get
                Return _list.CheckedItems.Cast(Of ListControlItem)().ToArray()
            End Get
        End Property

        ''' <summary>
        ''' One item per member of the enum, in value order, its text the member's name in words
        ''' ("FirstWeek" gives "First Week") and its value the member.
        ''' </summary>
        Public Sub InitializeFromTaskEnum(enumType As Type)
            _list.Items.Clear()
            For Each v As [Enum] In [Enum].GetValues(enumType)
                _list.Items.Add(New ListControlItem(Regex.Replace(v.ToString(), "(?<=[a-z])(?=[A-Z])", " "), v))
            Next
            Changed()
        End Sub

        ''' <summary>
        ''' The Or of the enum values of the checked items. Setting it checks exactly the items
        ''' whose value is wholly contained in it.
        ''' </summary>
        Public Property CheckedFlagValue As Long
            Get
                Dim flags As Long = 0
                For Each item As ListControlItem In SelectedItems
                    If TypeOf item.Value Is [Enum] Then flags = flags Or Convert.ToInt64(item.Value)
                Next
                Return flags
            End Get
            Set(value As Long)
                SetChecks(Function(item)
                              If Not TypeOf item.Value Is [Enum] Then Return Nothing
                              Dim n As Long = Convert.ToInt64(item.Value)
                              Return n <> 0 AndAlso (value And n) = n
                          End Function)
            End Set
        End Property

        ''' <summary>
        ''' Sets the check of every item that match accepts; the others keep theirs.
        ''' </summary>
        Public Sub CheckItems(match As Predicate(Of ListControlItem), isChecked As Boolean)
            SetChecks(Function(item) If(match(item), CType(isChecked, Boolean?), Nothing))
        End Sub

        Public Sub SetItemChecked(index As Integer, isChecked As Boolean)
            Dim target As Object = _list.Items(index)
            SetChecks(Function(item) If(item Is target, CType(isChecked, Boolean?), Nothing))
        End Sub

        ''' <summary>
        ''' newCheck gives each item its new check, or Nothing to leave it; the events follow once.
        ''' </summary>
        Private Sub SetChecks(newCheck As Func(Of ListControlItem, Boolean?))
            _updating = True
            Try
                For i As Integer = 0 To _list.Items.Count - 1
                    Dim c As Boolean? = newCheck(CType(_list.Items(i), ListControlItem))
                    If c.HasValue Then _list.SetItemChecked(i, c.Value)
                Next
            Finally
                _updating = False
            End Try
            Changed()
        End Sub

        Private Sub List_ItemCheck(sender As Object, e As ItemCheckEventArgs)
            ' ItemCheck comes before the check changes, so a user's click is reported once the
            ' list has taken it.
            If Not _updating Then BeginInvoke(New MethodInvoker(AddressOf Changed))
        End Sub

        Private Sub Changed()
            SetDisplayText(String.Join(", ", SelectedItems.Select(Function(i) i.Text)))
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            RaiseEvent SelectedItemsChanged(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
