''' <summary>
''' The logo in the top right corner of every window.
''' </summary>
Public Class ScoutIcon
    Inherits PictureBox

    Public Sub New()
        SizeMode = PictureBoxSizeMode.Zoom
        TabStop = False
    End Sub
End Class

''' <summary>
''' The colours of the program's look that the forms paint with.
''' </summary>
Public Class ScoutColors
    Public Shared ReadOnly Yellow As Color = Color.FromArgb(255, 204, 0)
End Class
