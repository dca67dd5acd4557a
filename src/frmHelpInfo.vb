''' <summary>
''' Dialog whose OK button only hides it, so the instance can be reused.
''' </summary>
Public Class frmHelpInfo

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Me.Hide()
    End Sub
End Class
