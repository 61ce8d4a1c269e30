<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelp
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
        Me.lblHelpText = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblHelpText
        '
        Me.lblHelpText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHelpText.Name = "lblHelpText"
        Me.lblHelpText.Padding = New System.Windows.Forms.Padding(8)
        Me.lblHelpText.TabIndex = 0
        Me.lblHelpText.Text = "olctl sets the Olivia dial, offset and RF out frequency in fldigi." & vbCrLf & vbCrLf & _
            "Band, Mode: choose a band, then one of its Olivia modes (tones-bandwidth). Dial, offset and mode are set from the band plan." & vbCrLf & vbCrLf & _
            "Dial: the dial frequency in kHz. << and >> move it 1 kHz, < and > 500 Hz, ^ goes back to the band plan's dial." & vbCrLf & vbCrLf & _
            "Offset: the audio offset in Hz. < and > move it 50 Hz, ^ goes back to the band plan's offset." & vbCrLf & vbCrLf & _
            "RF Out: dial + offset in kHz, the frequency you transmit on." & vbCrLf & vbCrLf & _
            "Mouse wheel over Dial, Offset or RF Out: 1 Hz a notch, hold Ctrl for 10 Hz, Shift for 100 Hz." & vbCrLf & vbCrLf & _
            "Right click: on Dial or Offset restores its band plan value, on RF Out restores both." & vbCrLf & vbCrLf & _
            "Green square: connected to fldigi (XML-RPC, port 7362). olctl then follows fldigi's dial and offset and sends every change to fldigi." & vbCrLf & vbCrLf & _
            "Close: asks first, then saves the window position, band, mode and offset."
        '
        'frmHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 450)
        Me.Controls.Add(Me.lblHelpText)
        Me.Name = "frmHelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "olctl Help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHelpText As System.Windows.Forms.Label
End Class
