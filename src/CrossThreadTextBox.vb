''' <summary>
''' Text box whose Text setter may be called from any thread: off the UI thread it re-invokes itself
''' on the control's thread through Invoke, which blocks the caller until the base Text is assigned.
''' </summary>
Class CrossThreadTextBox
    Inherits TextBox

    Delegate Sub SetText_Delegate(ByVal str As String)

    Private Sub SetText_ThreadSafe(ByVal str As String)
        If Me.InvokeRequired Then
            Dim d As New SetText_Delegate(AddressOf SetText_ThreadSafe)
            Me.Invoke(d, New Object() {str})
        Else
            MyBase.Text = str
        End If
    End Sub

    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            SetText_ThreadSafe(value)
        End Set
    End Property

    Public Sub New()
    End Sub

End Class
