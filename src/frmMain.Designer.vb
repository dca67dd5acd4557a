<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.lblSrc = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdSrc = New System.Windows.Forms.Button
        Me.cmdDest = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblDest = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdConvert = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.lblDone = New System.Windows.Forms.Label
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSrc
        '
        Me.lblSrc.BackColor = System.Drawing.Color.White
        Me.lblSrc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSrc.Location = New System.Drawing.Point(105, 109)
        Me.lblSrc.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSrc.Name = "lblSrc"
        Me.lblSrc.Size = New System.Drawing.Size(138, 19)
        Me.lblSrc.TabIndex = 0
        Me.lblSrc.Text = "Select the source file"
        Me.lblSrc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(41, 110)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Source File"
        '
        'cmdSrc
        '
        Me.cmdSrc.Location = New System.Drawing.Point(255, 110)
        Me.cmdSrc.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdSrc.Name = "cmdSrc"
        Me.cmdSrc.Size = New System.Drawing.Size(76, 20)
        Me.cmdSrc.TabIndex = 2
        Me.cmdSrc.Text = "Browse"
        Me.cmdSrc.UseVisualStyleBackColor = True
        '
        'cmdDest
        '
        Me.cmdDest.Location = New System.Drawing.Point(255, 141)
        Me.cmdDest.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdDest.Name = "cmdDest"
        Me.cmdDest.Size = New System.Drawing.Size(76, 20)
        Me.cmdDest.TabIndex = 5
        Me.cmdDest.Text = "Browse"
        Me.cmdDest.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 141)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Destination File"
        '
        'lblDest
        '
        Me.lblDest.BackColor = System.Drawing.Color.White
        Me.lblDest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDest.Location = New System.Drawing.Point(105, 140)
        Me.lblDest.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDest.Name = "lblDest"
        Me.lblDest.Size = New System.Drawing.Size(138, 19)
        Me.lblDest.TabIndex = 3
        Me.lblDest.Text = "Select the Destination File"
        Me.lblDest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(25, 178)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(76, 20)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "Exit"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdConvert
        '
        Me.cmdConvert.Enabled = False
        Me.cmdConvert.Location = New System.Drawing.Point(255, 178)
        Me.cmdConvert.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdConvert.Name = "cmdConvert"
        Me.cmdConvert.Size = New System.Drawing.Size(76, 20)
        Me.cmdConvert.TabIndex = 7
        Me.cmdConvert.Text = "Convert"
        Me.cmdConvert.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(63, 29)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(220, 67)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Rollback Resolution for some GPS units use steady non constant date/time."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "*.gps"
        Me.OpenFileDialog1.Filter = "GPS files (*.gps)|*.gps"
        Me.OpenFileDialog1.ReadOnlyChecked = True
        Me.OpenFileDialog1.Title = "Select source GPS"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "*.gps"
        Me.SaveFileDialog1.Filter = "GPS files (*.gps)|*.gps"
        Me.SaveFileDialog1.Title = "Select Destination GPS"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(352, 24)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(92, 22)
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpHelp, Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpHelp
        '
        Me.mnuHelpHelp.Name = "mnuHelpHelp"
        Me.mnuHelpHelp.Size = New System.Drawing.Size(107, 22)
        Me.mnuHelpHelp.Text = "&Help"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(107, 22)
        Me.mnuHelpAbout.Text = "&About"
        '
        'lblDone
        '
        Me.lblDone.BackColor = System.Drawing.Color.Lime
        Me.lblDone.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDone.Location = New System.Drawing.Point(135, 178)
        Me.lblDone.Name = "lblDone"
        Me.lblDone.Size = New System.Drawing.Size(91, 21)
        Me.lblDone.TabIndex = 10
        Me.lblDone.Text = "Completed"
        Me.lblDone.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDone.Visible = False
        '
        'frmMain
        '
        Me.AcceptButton = Me.cmdConvert
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(352, 223)
        Me.Controls.Add(Me.lblDone)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdConvert)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdDest)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblDest)
        Me.Controls.Add(Me.cmdSrc)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSrc)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.Text = "GPS rollover Resolve Utility"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lblSrc As System.Windows.Forms.Label
    Private WithEvents lblDest As System.Windows.Forms.Label
    Private WithEvents cmdSrc As System.Windows.Forms.Button
    Private WithEvents cmdDest As System.Windows.Forms.Button
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents cmdClose As System.Windows.Forms.Button
    Private WithEvents cmdConvert As System.Windows.Forms.Button
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Private WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Private WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents lblDone As System.Windows.Forms.Label

End Class
