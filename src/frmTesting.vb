''' <summary>
''' Form that, on load, exposes its message text box to other code through the shared msg field.
''' </summary>
Class frmTesting
    Public Shared msg As TextBox = Nothing

    Private Sub frmTesting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        msg = txtMsgs
    End Sub

    Private Sub RunTest_Click(sender As Object, e As EventArgs) Handles RunTest.Click
    End Sub
End Class
