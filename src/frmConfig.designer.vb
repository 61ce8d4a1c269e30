<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfig))
        Me.chkKeepOnTop = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkEnableAutoload = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lstAbout = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'chkKeepOnTop
        '
        Me.chkKeepOnTop.AutoSize = True
        Me.chkKeepOnTop.Location = New System.Drawing.Point(22, 18)
        Me.chkKeepOnTop.Name = "chkKeepOnTop"
        Me.chkKeepOnTop.Size = New System.Drawing.Size(115, 21)
        Me.chkKeepOnTop.TabIndex = 0
        Me.chkKeepOnTop.Text = "Keep On Top"
        Me.ToolTip1.SetToolTip(Me.chkKeepOnTop, "Keep the olctl window on top of all other windows")
        Me.chkKeepOnTop.UseVisualStyleBackColor = True
        '
        'chkEnableAutoload
        '
        Me.chkEnableAutoload.AutoSize = True
        Me.chkEnableAutoload.Location = New System.Drawing.Point(22, 52)
        Me.chkEnableAutoload.Name = "chkEnableAutoload"
        Me.chkEnableAutoload.Size = New System.Drawing.Size(134, 21)
        Me.chkEnableAutoload.TabIndex = 1
        Me.chkEnableAutoload.Text = "Autoload Enable"
        Me.ToolTip1.SetToolTip(Me.chkEnableAutoload, "Enable the Autoload checkbox")
        Me.chkEnableAutoload.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(203, 102)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(79, 29)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.ToolTip1.SetToolTip(Me.btnOK, "Commit changes")
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(315, 103)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(70, 27)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.btnCancel, "Discard all changes")
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lstAbout
        '
        Me.lstAbout.BackColor = System.Drawing.SystemColors.Control
        Me.lstAbout.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstAbout.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstAbout.FormattingEnabled = True
        Me.lstAbout.HorizontalScrollbar = True
        Me.lstAbout.ItemHeight = 16
        Me.lstAbout.Location = New System.Drawing.Point(224, 18)
        Me.lstAbout.Name = "lstAbout"
        Me.lstAbout.Size = New System.Drawing.Size(353, 64)
        Me.lstAbout.TabIndex = 4
        '
        'frmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(589, 145)
        Me.Controls.Add(Me.lstAbout)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkEnableAutoload)
        Me.Controls.Add(Me.chkKeepOnTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configure olctl"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkKeepOnTop As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkEnableAutoload As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lstAbout As System.Windows.Forms.ListBox
End Class
