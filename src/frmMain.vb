' Lets the user pick a source file and a destination file, then converts one to the other. The two
' picker handlers record each path and set a flag, and they enable Convert only once both are
' chosen. Convert loads the source into a frmAnalyse through analyseFile, shifts old record
' timestamps in fixRecords, saves through saveFile, and then briefly shows a fading label. Errors
' in fixRecords and in the help dialogs are written through WriteErrorToLog.
Imports System.Threading

Public Class frmMain
    Dim srcSelected As Boolean = False
    Dim destSelected As Boolean = False
    Dim srcFilename, destFilename As String
    Dim aHelp As frmAnalyse
    ''' <summary>
    ''' Starts as the Documents folder with a *.GPS pattern appended, and is replaced by the folder
    ''' of each accepted source file.
    ''' </summary>
    Dim InitDir As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\*.GPS"
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click, mnuFileExit.Click
        Me.Close()
    End Sub

    Private Sub cmdSrc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSrc.Click
        OpenFileDialog1.InitialDirectory = InitDir
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            ' The path comparison is an exact, case-sensitive string match, so the same file
            ' written with different casing passes this check.
            If OpenFileDialog1.FileName = destFilename Then
                MessageBox.Show("Same File - No Need for Conversion...", "System Message", MessageBoxButtons.OK)
            Else
                ' Keeps everything before the last separator, so later source and destination
                ' dialogs open in this folder.
                InitDir = OpenFileDialog1.FileName.Substring(0, OpenFileDialog1.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar))
                lblSrc.Text = OpenFileDialog1.FileName.Substring(OpenFileDialog1.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
                srcFilename = OpenFileDialog1.FileName
                srcSelected = True
                ' Convert is enabled only when both paths are set; cmdDest mirrors this check.
                If destSelected Then
                    cmdConvert.Enabled = True
                End If
            End If
        End If
    End Sub

    Private Sub cmdDest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDest.Click
        SaveFileDialog1.InitialDirectory = InitDir
        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            If SaveFileDialog1.FileName = srcFilename Then
                MessageBox.Show("Same File - No Need for Conversion...", "System Message", MessageBoxButtons.OK)
            Else
                lblDest.Text = SaveFileDialog1.FileName.Substring(SaveFileDialog1.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
                destFilename = SaveFileDialog1.FileName
                destSelected = True
                If srcSelected Then
                    cmdConvert.Enabled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns False after logging and showing a message if any access fails, and the caller then
    ''' skips saving.
    ''' </summary>
    Private Function fixRecords(ByVal listOfRecords As Object) As Boolean
        Try
            ' listOfRecords is late-bound and needs only an enumerable Items member.
            For Each record As frmAnalyse In listOfRecords.Items
                For index As Integer = 0 To record.records - 1
                    ' With a current year Y, any record dated before Y − 15 is moved forward by 7
                    ' × 1024 = 7168 days (1024 weeks); later records are left unchanged.
                    If record.binData(index).CreatedAt.Year < Now.Year - 15 Then
                        record.binData(index).CreatedAt = record.binData(index).CreatedAt.AddDays(7 * 1024)
                    End If
                Next
            Next
            Return True
        Catch err As Exception
            WriteErrorToLog(Me.Name, err)
            MessageBox.Show("An error occured during fixing date/time of records", "ERROR!", MessageBoxButtons.OK)
            Return False
        End Try

    End Function
    Private Sub cmdConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvert.Click
        Dim gp As New frmAnalyse(Nothing)
        If analyseFile(srcFilename, gp) Then
            ' An anonymous object wraps the single frmAnalyse so that it matches the Items shape
            ' fixRecords enumerates.
            If Not fixRecords(New With {.Items = {gp}}) Then Exit Sub
            'fixRecords is called to adjust the GPS timestamps in the binary records in case this is a GPS with a rollover date problem.
            saveFile(destFilename, gp, True)
            lblDone.Visible = True
            Dim fade As New FadeEffect(lblDone)
            fade.StartAnimation()
            Me.Cursor = Cursors.WaitCursor
            ' 51 passes of 20 ms keep the label up for about one second, and DoEvents keeps
            ' processing messages during the wait.
            For i As Integer = 0 To 50
                System.Threading.Thread.Sleep(20)
                Windows.Forms.Application.DoEvents()
            Next
            lblDone.Visible = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Dim aHelp As New frmHelp
        Try
            aHelp.ShowDialog(Me)
            aHelp.Close()
            aHelp.Dispose()
        Catch ex As Exception
            WriteErrorToLog(Me.Name, ex)
        End Try
    End Sub

    Private Sub mnuHelpHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpHelp.Click
        Dim aInfo As New frmHelpInfo
        Try
            aInfo.ShowDialog(Me)
            aInfo.Close()
            aInfo.Dispose()
        Catch ex As Exception
            WriteErrorToLog(Me.Name, ex)
        End Try
    End Sub
End Class
