<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRenamer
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
        Me.components = New System.ComponentModel.Container
        Me.chkUpdaterRunning = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblRenameInfo = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        'chkUpdaterRunning
        Me.chkUpdaterRunning.AutoSize = True
        Me.chkUpdaterRunning.Location = New System.Drawing.Point(109, 8)
        Me.chkUpdaterRunning.Name = "chkUpdaterRunning"
        Me.chkUpdaterRunning.Size = New System.Drawing.Size(46, 17)
        Me.chkUpdaterRunning.TabIndex = 0
        Me.chkUpdaterRunning.Text = "läuft"
        Me.chkUpdaterRunning.UseVisualStyleBackColor = True
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "SelraDorUpdater"
        'lblRenameInfo
        Me.lblRenameInfo.AutoSize = True
        Me.lblRenameInfo.Location = New System.Drawing.Point(12, 38)
        Me.lblRenameInfo.Name = "lblRenameInfo"
        Me.lblRenameInfo.Size = New System.Drawing.Size(92, 13)
        Me.lblRenameInfo.TabIndex = 2
        Me.lblRenameInfo.Text = "nothing to rename"
        'frmRenamer
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(341, 83)
        Me.Controls.Add(Me.lblRenameInfo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkUpdaterRunning)
        Me.Name = "frmRenamer"
        Me.Text = "Renamer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkUpdaterRunning As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblRenameInfo As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
