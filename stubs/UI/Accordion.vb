' Stand-in for Opulos.Core.UI.Accordion (and its AnimateWindowFlags), the collapsible sections of
' frmSetup2's "Advanced Setup", which no package serves. A plain Panel: each Add puts a header
' button with the title above a panel holding the control; a click on the header opens or closes
' it. It holds the settings the designer writes; the ones about animation, resize bars and the
' tool menu are only kept.

Namespace Global.Opulos.Core.UI

    ''' <summary>The window animation effects (Win32 AW_* values) the designer stores.</summary>
    <Flags()>
    Public Enum AnimateWindowFlags
        HorizontalPositive = &H1
        HorizontalNegative = &H2
        VerticalPositive = &H4
        VerticalNegative = &H8
        Center = &H10
        Hide = &H10000
        Activate = &H20000
        Slide = &H40000
        Blend = &H80000
    End Enum

    Public Class Accordion
        Inherits Panel

        ''' <summary>Each section: its header and the panel holding the added control.</summary>
        Private ReadOnly sections As New List(Of KeyValuePair(Of CheckBox, Panel))

        Public Property AddResizeBars As Boolean
        Public Property AllowMouseResize As Boolean
        Public Property AnimateCloseEffect As AnimateWindowFlags
        Public Property AnimateCloseMillis As Integer
        Public Property AnimateOpenEffect As AnimateWindowFlags
        Public Property AnimateOpenMillis As Integer
        Public Property AutoFixDockStyle As Boolean
        Public Property CheckBoxFactory As Object
        ''' <summary>Space around each header.</summary>
        Public Property CheckBoxMargin As Padding?
        ''' <summary>Back colour of the panels that hold the controls.</summary>
        Public Property ContentBackColor As Color?
        ''' <summary>Space around each section's panel.</summary>
        Public Property ContentMargin As Padding?
        ''' <summary>Space between a section's panel and its control.</summary>
        Public Property ContentPadding As Padding?
        ''' <summary>Back colour given to each added control.</summary>
        Public Property ControlBackColor As Color?
        ''' <summary>An open section is at least as high as its control's preferred height.</summary>
        Public Property ControlMinimumHeightIsItsPreferredHeight As Boolean = True
        Public Property ControlMinimumWidthIsItsPreferredWidth As Boolean
        Public Property DownArrow As Image
        ''' <summary>Open sections share the height left over below the sections.</summary>
        Public Property FillHeight As Boolean = True
        Public Property FillLastOpened As Boolean
        Public Property FillModeGrowOnly As Boolean
        Public Property FillResetOnCollapse As Boolean
        Public Property FillWidth As Boolean = True
        Public Property GrabCursor As Cursor
        Public Property GrabRequiresPositiveFillWeight As Boolean
        Public Property GrabWidth As Integer
        Public Property GrowAndShrink As Boolean
        Public Property Insets As Padding
        ''' <summary>A section added is open at once.</summary>
        Public Property OpenOnAdd As Boolean
        ''' <summary>Opening a section closes the others.</summary>
        Public Property OpenOneOnly As Boolean
        Public Property ResizeBarFactory As Object
        Public Property ResizeBarsAlign As Double
        Public Property ResizeBarsArrowKeyDelta As Integer
        Public Property ResizeBarsFadeInMillis As Integer
        Public Property ResizeBarsFadeOutMillis As Integer
        Public Property ResizeBarsFadeProximity As Integer
        Public Property ResizeBarsFill As Double
        Public Property ResizeBarsKeepFocusAfterMouseDrag As Boolean
        Public Property ResizeBarsKeepFocusIfControlOutOfView As Boolean
        Public Property ResizeBarsKeepFocusOnClick As Boolean
        Public Property ResizeBarsMargin As Padding?
        Public Property ResizeBarsMinimumLength As Integer
        Public Property ResizeBarsStayInViewOnArrowKey As Boolean
        Public Property ResizeBarsStayInViewOnMouseDrag As Boolean
        Public Property ResizeBarsStayVisibleIfFocused As Boolean
        Public Property ResizeBarsTabStop As Boolean
        Public Property ShowPartiallyVisibleResizeBars As Boolean
        Public Property ShowToolMenu As Boolean
        Public Property ShowToolMenuOnHoverWhenClosed As Boolean
        Public Property ShowToolMenuOnRightClick As Boolean
        Public Property ShowToolMenuRequiresPositiveFillWeight As Boolean
        Public Property UpArrow As Image

        ''' <summary>
        ''' Adds a section titled <paramref name="text"/> holding <paramref name="c"/>, closed unless
        ''' OpenOnAdd, and returns its header.
        ''' </summary>
        Public Function Add(ByVal c As Control, ByVal text As String) As CheckBox
            Dim header As New CheckBox
            header.Appearance = Appearance.Button
            header.TextAlign = ContentAlignment.MiddleLeft
            header.Text = text
            Dim host As New Panel
            host.Padding = ContentPadding.GetValueOrDefault()
            If ContentBackColor.HasValue Then host.BackColor = ContentBackColor.Value
            If ControlBackColor.HasValue Then c.BackColor = ControlBackColor.Value
            host.Controls.Add(c)
            host.Visible = OpenOnAdd
            header.Checked = OpenOnAdd
            sections.Add(New KeyValuePair(Of CheckBox, Panel)(header, host))
            AddHandler header.CheckedChanged, AddressOf Header_CheckedChanged
            Controls.Add(header)
            Controls.Add(host)
            PerformLayout()
            Return header
        End Function

        Private Sub Header_CheckedChanged(sender As Object, e As EventArgs)
            Dim header As CheckBox = DirectCast(sender, CheckBox)
            For Each s As KeyValuePair(Of CheckBox, Panel) In sections
                If s.Key Is header Then
                    s.Value.Visible = header.Checked
                ElseIf OpenOneOnly AndAlso header.Checked Then
                    s.Key.Checked = False
                End If
            Next
            PerformLayout()
        End Sub

        ''' <summary>
        ''' Stacks the sections from the top: header, then (if open) its panel at its control's
        ''' preferred height, plus a share of the spare height when FillHeight.
        ''' </summary>
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If sections.Count = 0 Then Return
            Dim area As Rectangle = DisplayRectangle
            Dim hm As Padding = CheckBoxMargin.GetValueOrDefault()
            Dim cm As Padding = ContentMargin.GetValueOrDefault()
            Dim heights As New List(Of Integer)
            Dim used As Integer = 0
            Dim openCount As Integer = 0
            For Each s As KeyValuePair(Of CheckBox, Panel) In sections
                used += s.Key.GetPreferredSize(Size.Empty).Height + hm.Vertical
                Dim h As Integer = 0
                If s.Key.Checked Then
                    Dim c As Control = s.Value.Controls(0)
                    h = If(ControlMinimumHeightIsItsPreferredHeight, c.GetPreferredSize(New Size(area.Width - cm.Horizontal, 0)).Height, c.Height)
                    h = Math.Max(h, c.MinimumSize.Height) + s.Value.Padding.Vertical
                    used += h + cm.Vertical
                    openCount += 1
                End If
                heights.Add(h)
            Next
            Dim spare As Integer = If(FillHeight AndAlso openCount > 0, Math.Max(0, area.Height - used) \ openCount, 0)
            Dim y As Integer = area.Top
            For i As Integer = 0 To sections.Count - 1
                Dim header As CheckBox = sections(i).Key
                Dim hh As Integer = header.GetPreferredSize(Size.Empty).Height
                header.SetBounds(area.Left + hm.Left, y + hm.Top, area.Width - hm.Horizontal, hh)
                y += hh + hm.Vertical
                If header.Checked Then
                    sections(i).Value.SetBounds(area.Left + cm.Left, y + cm.Top, area.Width - cm.Horizontal, heights(i) + spare)
                    y += heights(i) + spare + cm.Vertical
                End If
            Next
        End Sub
    End Class

End Namespace
