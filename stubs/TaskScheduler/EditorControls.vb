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
    ''' A read-only text box with a button; a click on either drops down the control the subclass
    ''' gives to SetDropDownControl, sized as DropDownSizeMode says.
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
        ''' <summary>
        ''' The drop-down: a borderless window under the box, hidden again by a mouse press outside
        ''' it (the filter) or on the button.
        ''' </summary>
        Private ReadOnly _popup As New Form With {.FormBorderStyle = FormBorderStyle.None, .ShowInTaskbar = False, .StartPosition = FormStartPosition.Manual}
        Private ReadOnly _filter As OutsideClickFilter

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
            _filter = New OutsideClickFilter(Me)
        End Sub

        Protected Sub SetDropDownControl(ctl As Control)
            ctl.Dock = DockStyle.Fill
            _popup.Controls.Add(ctl)
        End Sub

        ''' <summary>
        ''' Runs just before the drop-down shows.
        ''' </summary>
        Protected Overridable Sub OnDropDown()
        End Sub

        Protected Sub SetDisplayText(text As String)
            _textBox.Text = text
        End Sub

        Private Sub ShowDropDown(sender As Object, e As EventArgs)
            If _popup.Visible Then
                HideDropDown()
                Return
            End If
            Dim sz As Size
            Select Case DropDownSizeMode
                Case SizeMode.UseControlSize
                    sz = ControlSize
                Case SizeMode.UseDropDownSize
                    sz = DropSize
                Case Else
                    sz = New Size(Width, DropSize.Height)
            End Select
            _popup.Size = sz
            _popup.Location = PointToScreen(New Point(0, Height))
            _popup.Font = Font
            OnDropDown()
            _popup.Show(FindForm())
            Application.AddMessageFilter(_filter)
        End Sub

        Private Sub HideDropDown()
            Application.RemoveMessageFilter(_filter)
            _popup.Hide()
        End Sub

        Private Class OutsideClickFilter
            Implements IMessageFilter
            Private ReadOnly _owner As CustomComboBox

            Public Sub New(owner As CustomComboBox)
                _owner = owner
            End Sub

            ''' <summary>
            ''' A left or right press (client or frame) on any other control hides the drop-down.
            ''' </summary>
            Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
                If m.Msg = &H201 OrElse m.Msg = &H204 OrElse m.Msg = &HA1 Then
                    Dim c As Control = Control.FromChildHandle(m.HWnd)
                    If c Is Nothing OrElse (c.FindForm() IsNot _owner._popup AndAlso c IsNot _owner._button) Then _owner.HideDropDown()
                End If
                Return False
            End Function
        End Class

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                Application.RemoveMessageFilter(_filter)
                _popup.Dispose()
            End If
            MyBase.Dispose(disposing)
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

        Protected Overrides Sub OnDropDown()
            If _list.Items.Count > 0 Then _list.TopIndex = 0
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
