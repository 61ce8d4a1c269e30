<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDebug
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
        Me.txtDialFreq = New System.Windows.Forms.TextBox()
        Me.txtOffsetFreq = New System.Windows.Forms.TextBox()
        Me.txtRFOut = New System.Windows.Forms.TextBox()
        Me.lstDebugMsg = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'txtDialFreq
        '
        Me.txtDialFreq.BackColor = System.Drawing.SystemColors.MenuText
        Me.txtDialFreq.Font = New System.Drawing.Font("Courier New", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDialFreq.ForeColor = System.Drawing.Color.Red
        Me.txtDialFreq.Location = New System.Drawing.Point(12, 8)
        Me.txtDialFreq.Name = "txtDialFreq"
        Me.txtDialFreq.ReadOnly = True
        Me.txtDialFreq.Size = New System.Drawing.Size(219, 38)
        Me.txtDialFreq.TabIndex = 4
        Me.txtDialFreq.Text = "999,999,999"
        Me.txtDialFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOffsetFreq
        '
        Me.txtOffsetFreq.BackColor = System.Drawing.SystemColors.MenuText
        Me.txtOffsetFreq.Font = New System.Drawing.Font("Courier New", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOffsetFreq.ForeColor = System.Drawing.Color.Red
        Me.txtOffsetFreq.Location = New System.Drawing.Point(237, 8)
        Me.txtOffsetFreq.Name = "txtOffsetFreq"
        Me.txtOffsetFreq.Size = New System.Drawing.Size(104, 38)
        Me.txtOffsetFreq.TabIndex = 5
        Me.txtOffsetFreq.Text = "9,999"
        Me.txtOffsetFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRFOut
        '
        Me.txtRFOut.BackColor = System.Drawing.SystemColors.MenuText
        Me.txtRFOut.Font = New System.Drawing.Font("Courier New", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRFOut.ForeColor = System.Drawing.Color.Red
        Me.txtRFOut.Location = New System.Drawing.Point(347, 8)
        Me.txtRFOut.Name = "txtRFOut"
        Me.txtRFOut.Size = New System.Drawing.Size(219, 38)
        Me.txtRFOut.TabIndex = 6
        Me.txtRFOut.Text = "999,999,999"
        Me.txtRFOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lstDebugMsg
        '
        Me.lstDebugMsg.BackColor = System.Drawing.SystemColors.Window
        Me.lstDebugMsg.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDebugMsg.FormattingEnabled = True
        Me.lstDebugMsg.ItemHeight = 22
        Me.lstDebugMsg.Location = New System.Drawing.Point(13, 63)
        Me.lstDebugMsg.Name = "lstDebugMsg"
        Me.lstDebugMsg.Size = New System.Drawing.Size(552, 158)
        Me.lstDebugMsg.TabIndex = 7
        '
        'frmDebug
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(579, 242)
        Me.Controls.Add(Me.lstDebugMsg)
        Me.Controls.Add(Me.txtRFOut)
        Me.Controls.Add(Me.txtOffsetFreq)
        Me.Controls.Add(Me.txtDialFreq)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDebug"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "olctl Debug Window"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDialFreq As System.Windows.Forms.TextBox
    Friend WithEvents txtOffsetFreq As System.Windows.Forms.TextBox
    Friend WithEvents txtRFOut As System.Windows.Forms.TextBox
    Friend WithEvents lstDebugMsg As System.Windows.Forms.ListBox
End Class
