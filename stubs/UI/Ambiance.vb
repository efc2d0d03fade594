' Stand-in for the "Ambiance" theme controls (Snap.Ambiance_*) that the forms' designers use and
' that no package serves. Each one is a plain standard Windows Forms control holding only the
' members the designers and the forms call; the theme's look is not drawn, only text and state.
' Declared without a Namespace block so that, with RootNamespace Snap, they are Snap.Ambiance_*.

''' <summary>
''' The window's frame: fills the borderless form, shows the title (Text) in the band above its
''' Padding.Top, moves the form when that band is dragged and, when Sizable, resizes it from the
''' bottom right corner.
''' </summary>
Public Class Ambiance_ThemeContainer
    Inherits Panel

    Private dragStart As Point
    ''' <summary>The form's size (resizing) or location (moving) when the drag began.</summary>
    Private dragFrom As Size
    Private resizing As Boolean
    Private dragging As Boolean

    Public Property RoundCorners As Boolean
    Public Property Sizable As Boolean = True
    Public Property SmartBounds As Boolean

    Private _startPosition As FormStartPosition = FormStartPosition.WindowsDefaultLocation
    ''' <summary>Passed on to the form that holds the container.</summary>
    Public Property StartPosition As FormStartPosition
        Get
            Return _startPosition
        End Get
        Set(value As FormStartPosition)
            _startPosition = value
            Dim f As Form = TryCast(Parent, Form)
            If f IsNot Nothing Then f.StartPosition = value
        End Set
    End Property

    Public Sub New()
        DoubleBuffered = True
        ResizeRedraw = True
    End Sub

    Protected Overrides Sub OnParentChanged(e As EventArgs)
        MyBase.OnParentChanged(e)
        StartPosition = _startPosition
    End Sub

    Protected Overrides Sub OnTextChanged(e As EventArgs)
        MyBase.OnTextChanged(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim band As New Rectangle(0, 0, Width, Math.Max(Padding.Top, Font.Height + 8))
        Using titleFont As New Font(Font.FontFamily, Font.Size + 2, FontStyle.Bold)
            TextRenderer.DrawText(e.Graphics, Text, titleFont, band, ForeColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Using
        e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
    End Sub

    Private Function InGrip(p As Point) As Boolean
        Return Sizable AndAlso p.X > Width - 12 AndAlso p.Y > Height - 12
    End Function

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Dim f As Form = FindForm()
        If f Is Nothing OrElse e.Button <> MouseButtons.Left OrElse f.WindowState <> FormWindowState.Normal Then Return
        resizing = InGrip(e.Location)
        dragging = Not resizing AndAlso e.Y < Padding.Top
        dragStart = Control.MousePosition
        dragFrom = If(resizing, f.Size, New Size(f.Location))
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        Cursor = If(InGrip(e.Location) OrElse resizing, Cursors.SizeNWSE, Cursors.Default)
        Dim f As Form = FindForm()
        If f Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
        Dim dx As Integer = Control.MousePosition.X - dragStart.X
        Dim dy As Integer = Control.MousePosition.Y - dragStart.Y
        If resizing Then
            f.Size = New Size(dragFrom.Width + dx, dragFrom.Height + dy)
        ElseIf dragging Then
            f.Location = New Point(dragFrom.Width + dx, dragFrom.Height + dy)
        End If
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        resizing = False
        dragging = False
    End Sub
End Class

''' <summary>
''' Minimize, maximize (when EnableMaximize) and close buttons for the form it sits on, drawn as
''' cells of equal width from left to right.
''' </summary>
Public Class Ambiance_ControlBox
    Inherits Control

    Private _enableMaximize As Boolean = True
    Public Property EnableMaximize As Boolean
        Get
            Return _enableMaximize
        End Get
        Set(value As Boolean)
            _enableMaximize = value
            Invalidate()
        End Set
    End Property

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        Size = New Size(64, 22)
    End Sub

    ''' <summary>The cells' captions: "_" minimize, "[]" maximize, "X" close.</summary>
    Private Function Cells() As String()
        Return If(EnableMaximize, New String() {"_", "[]", "X"}, New String() {"_", "X"})
    End Function

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim names As String() = Cells()
        Dim w As Integer = Width \ names.Length
        For i As Integer = 0 To names.Length - 1
            Dim r As New Rectangle(i * w, 0, w - 2, Height - 1)
            e.Graphics.DrawRectangle(SystemPens.ControlDark, r)
            TextRenderer.DrawText(e.Graphics, names(i), SystemFonts.DefaultFont, r, SystemColors.ControlText,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        Next
    End Sub

    Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        Dim f As Form = FindForm()
        Dim names As String() = Cells()
        If f Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
        Select Case names(Math.Min(e.X \ Math.Max(1, Width \ names.Length), names.Length - 1))
            Case "_"
                f.WindowState = FormWindowState.Minimized
            Case "[]"
                f.WindowState = If(f.WindowState = FormWindowState.Maximized, FormWindowState.Normal, FormWindowState.Maximized)
            Case "X"
                f.Close()
        End Select
    End Sub
End Class

''' <summary>A standard TabControl; the forms add and remove its pages.</summary>
Public Class Ambiance_TabControl
    Inherits TabControl

    ''' <summary>
    ''' Mono leaves the page that takes over hidden when the selected page is removed, and keeps
    ''' showing the old page when one is inserted before it; selecting it again shows it.
    ''' </summary>
    Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
        MyBase.OnControlRemoved(e)
        Reselect()
    End Sub

    Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
        MyBase.OnControlAdded(e)
        Reselect()
    End Sub

    Private Sub Reselect()
        If IsHandleCreated Then BeginInvoke(New MethodInvoker(Sub()
                                                                 Dim i As Integer = SelectedIndex
                                                                 SelectedIndex = -1
                                                                 SelectedIndex = i
                                                             End Sub))
    End Sub
End Class

Public Class Ambiance_Label
    Inherits Label
End Class

Public Class Ambiance_GroupBox
    Inherits GroupBox
End Class

Public Class Ambiance_Panel
    Inherits Panel
End Class

''' <summary>
''' A standard TextBox. The designers give it a transparent BackColor, which a TextBox cannot
''' show: such a colour is ignored and the box keeps its window colour.
''' </summary>
Public Class Ambiance_TextBox
    Inherits TextBox

    Public Overrides Property BackColor As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(value As Color)
            If value.A = 255 Then MyBase.BackColor = value
        End Set
    End Property

    ''' <summary>The text's horizontal alignment (TextAlign).</summary>
    Public Property TextAlignment As HorizontalAlignment
        Get
            Return TextAlign
        End Get
        Set(value As HorizontalAlignment)
            TextAlign = value
        End Set
    End Property
End Class

Public Class Ambiance_Button_2
    Inherits Button

    ''' <summary>Near, Center or Far: the caption on the left, middle or right (TextAlign).</summary>
    Public Property TextAlignment As StringAlignment
        Get
            Select Case TextAlign
                Case ContentAlignment.MiddleLeft : Return StringAlignment.Near
                Case ContentAlignment.MiddleRight : Return StringAlignment.Far
                Case Else : Return StringAlignment.Center
            End Select
        End Get
        Set(value As StringAlignment)
            Select Case value
                Case StringAlignment.Near : TextAlign = ContentAlignment.MiddleLeft
                Case StringAlignment.Far : TextAlign = ContentAlignment.MiddleRight
                Case Else : TextAlign = ContentAlignment.MiddleCenter
            End Select
        End Set
    End Property
End Class

''' <summary>
''' A standard CheckBox whose CheckedChanged passes one argument, EventArgs.Empty, so that handlers
''' written as (sender As Object) and as (ByVal e As EventArgs) both take it. It sizes itself to
''' its text, which the designers' 15 px height would cut off.
''' </summary>
Public Class Ambiance_CheckBox
    Inherits CheckBox

    Public Shadows Event CheckedChanged(ByVal e As EventArgs)

    Public Sub New()
        AutoSize = True
    End Sub

    Protected Overrides Sub OnCheckedChanged(e As EventArgs)
        MyBase.OnCheckedChanged(e)
        RaiseEvent CheckedChanged(e)
    End Sub
End Class

''' <summary>
''' A standard RadioButton (the buttons of one container exclude each other) whose CheckedChanged
''' passes one argument, EventArgs.Empty, so that handlers written as (sender As Object) and as
''' (ByVal e As EventArgs) both take it. It sizes itself to its text, which the designers' 15 px
''' height would cut off.
''' </summary>
Public Class Ambiance_RadioButton
    Inherits RadioButton

    Public Shadows Event CheckedChanged(ByVal e As EventArgs)

    Public Sub New()
        AutoSize = True
    End Sub

    Protected Overrides Sub OnCheckedChanged(e As EventArgs)
        MyBase.OnCheckedChanged(e)
        RaiseEvent CheckedChanged(e)
    End Sub
End Class

''' <summary>
''' A standard ComboBox (bound through DataSource, DisplayMember, ValueMember). With the
''' designer's DrawMode OwnerDrawFixed it draws each item's display text itself.
''' </summary>
Public Class Ambiance_ComboBox
    Inherits ComboBox

    Public Property HoverSelectionColor As Color = SystemColors.Highlight

    Private _startIndex As Integer
    ''' <summary>The item selected at start, once the list holds it.</summary>
    Public Property StartIndex As Integer
        Get
            Return _startIndex
        End Get
        Set(value As Integer)
            _startIndex = value
            If value >= 0 AndAlso value < Items.Count Then SelectedIndex = value
        End Set
    End Property

    Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
        Dim selected As Boolean = (e.State And DrawItemState.Selected) = DrawItemState.Selected
        Using b As New SolidBrush(If(selected, HoverSelectionColor, BackColor))
            e.Graphics.FillRectangle(b, e.Bounds)
        End Using
        If e.Index >= 0 AndAlso e.Index < Items.Count Then
            TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), Font, e.Bounds, ForeColor,
                                  TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
        End If
        MyBase.OnDrawItem(e)
    End Sub
End Class

''' <summary>
''' A standard NumericUpDown (Value, Minimum, Maximum); a transparent BackColor from the designer is
''' ignored.
''' </summary>
Public Class Ambiance_NumericUpDown
    Inherits NumericUpDown

    Public Enum _TextAlignment
        Near
        Center
    End Enum

    Public Overrides Property BackColor As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(value As Color)
            If value.A = 255 Then MyBase.BackColor = value
        End Set
    End Property

    ''' <summary>Near (left) or Center (TextAlign).</summary>
    Public Property TextAlignment As _TextAlignment
        Get
            Return If(TextAlign = HorizontalAlignment.Center, _TextAlignment.Center, _TextAlignment.Near)
        End Get
        Set(value As _TextAlignment)
            TextAlign = If(value = _TextAlignment.Center, HorizontalAlignment.Center, HorizontalAlignment.Left)
        End Set
    End Property
End Class

''' <summary>
''' A standard ProgressBar (Value, Minimum, Maximum). ShowPercentage, DrawHatch and ValueAlignment
''' are the theme's look and are only kept; a transparent BackColor is ignored.
''' </summary>
Public Class Ambiance_ProgressBar
    Inherits ProgressBar

    Public Enum Alignment
        Left
        Right
    End Enum

    Public Property ShowPercentage As Boolean
    Public Property DrawHatch As Boolean
    Public Property ValueAlignment As Alignment

    Public Overrides Property BackColor As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(value As Color)
            If value.A = 255 Then MyBase.BackColor = value
        End Set
    End Property
End Class
