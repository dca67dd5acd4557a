' Shows the application and operating system versions in a help dialog, reports the startup folder
' on request, and hides itself when dismissed.
Imports System.Convert
Imports System.Security.Cryptography

Public Class frmHelp

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' Version display 
        Dim objVersion As System.Version = My.Application.Info.Version
        ' The version parts fill the looked-up format's placeholders in order; MinorRevision is
        ' the low 16 bits of Revision.
        lblVersion.Text = String.Format(StringTable.Lookup(-1605329604), objVersion.Major, objVersion.Minor, objVersion.Build, objVersion.MinorRevision)
        objVersion = Nothing
        lblOsVersion.Text = String.Format(StringTable.Lookup(-1605329594), AppState.OsVersion.Major, AppState.OsVersion.Minor)

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Hiding keeps the form instance for later reuse.
        Me.Hide()
    End Sub

    Private Sub cmdLocation_Click(sender As Object, e As EventArgs) Handles cmdLocation.Click
        MessageBox.Show(StringTable.Lookup(-1605329576) + Application.StartupPath, StringTable.Lookup(-1605329364), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
