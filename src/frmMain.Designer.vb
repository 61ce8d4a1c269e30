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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.cboBand = New System.Windows.Forms.ComboBox()
        Me.cboMode = New System.Windows.Forms.ComboBox()
        Me.lblFreq = New System.Windows.Forms.Label()
        Me.lblOffset = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblCentre = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnOffsetUp50 = New System.Windows.Forms.Button()
        Me.btnOffsetDn50 = New System.Windows.Forms.Button()
        Me.btnOffsetDefault = New System.Windows.Forms.Button()
        Me.btnDn1K = New System.Windows.Forms.Button()
        Me.btnDefaultDial = New System.Windows.Forms.Button()
        Me.btnDn500 = New System.Windows.Forms.Button()
        Me.btnUp500 = New System.Windows.Forms.Button()
        Me.btnUp1K = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblConnectStatus = New System.Windows.Forms.Label()
        Me.lblClose = New System.Windows.Forms.Label()
        Me.lblHelp = New System.Windows.Forms.Label()
        Me.lblMyURL = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.chkAutoLoad = New System.Windows.Forms.CheckBox()
        Me.lblIsDownloaded = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cboBand
        '
        Me.cboBand.FormattingEnabled = True
        Me.cboBand.Location = New System.Drawing.Point(10, 30)
        Me.cboBand.Name = "cboBand"
        Me.cboBand.Size = New System.Drawing.Size(70, 24)
        Me.cboBand.TabIndex = 0
        Me.cboBand.Text = "160"
        Me.ToolTip1.SetToolTip(Me.cboBand, "Select Band")
        '
        'cboMode
        '
        Me.cboMode.BackColor = System.Drawing.SystemColors.Window
        Me.cboMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMode.FormattingEnabled = True
        Me.cboMode.Location = New System.Drawing.Point(10, 62)
        Me.cboMode.Name = "cboMode"
        Me.cboMode.Size = New System.Drawing.Size(70, 24)
        Me.cboMode.TabIndex = 2
        Me.cboMode.Text = "16-500"
        Me.ToolTip1.SetToolTip(Me.cboMode, "Select Mode")
        '
        'lblFreq
        '
        Me.lblFreq.BackColor = System.Drawing.Color.Black
        Me.lblFreq.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFreq.Font = New System.Drawing.Font("Courier New", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFreq.ForeColor = System.Drawing.Color.Red
        Me.lblFreq.Location = New System.Drawing.Point(95, 30)
        Me.lblFreq.Name = "lblFreq"
        Me.lblFreq.Size = New System.Drawing.Size(217, 56)
        Me.lblFreq.TabIndex = 4
        Me.lblFreq.Text = "144107.600"
        Me.lblFreq.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblFreq, "Use mouse scrollwheel to change, Ctrl+scrollwheel=10x, Shift+Scrollwheel=100x")
        '
        'lblOffset
        '
        Me.lblOffset.BackColor = System.Drawing.Color.Black
        Me.lblOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOffset.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOffset.ForeColor = System.Drawing.Color.Red
        Me.lblOffset.Location = New System.Drawing.Point(313, 30)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(82, 56)
        Me.lblOffset.TabIndex = 5
        Me.lblOffset.Text = "2500"
        Me.lblOffset.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblOffset, "Use mouse scrollwheel to change, Ctrl+scrollwheel=10x, Shift+Scrollwheel=100x")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(189, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Dial"
        Me.ToolTip1.SetToolTip(Me.Label2, "Frequency as shown by your Transceiver, ie the Dial frequency")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(329, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 17)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Offset"
        Me.ToolTip1.SetToolTip(Me.Label3, "Offset into Passband of the centre of the transmitted signal")
        '
        'lblCentre
        '
        Me.lblCentre.BackColor = System.Drawing.Color.Black
        Me.lblCentre.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCentre.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCentre.ForeColor = System.Drawing.Color.Red
        Me.lblCentre.Location = New System.Drawing.Point(397, 29)
        Me.lblCentre.Name = "lblCentre"
        Me.lblCentre.Size = New System.Drawing.Size(118, 56)
        Me.lblCentre.TabIndex = 8
        Me.lblCentre.Text = "144107.600"
        Me.lblCentre.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblCentre, "Use mouse scrollwheel to change, Ctrl+scrollwheel=10x, Shift+Scrollwheel=100x")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(432, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 17)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "RF Out"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label5, "Centre  Frequency of Transmit Signal")
        '
        'btnOffsetUp50
        '
        Me.btnOffsetUp50.Location = New System.Drawing.Point(372, 89)
        Me.btnOffsetUp50.Name = "btnOffsetUp50"
        Me.btnOffsetUp50.Size = New System.Drawing.Size(23, 23)
        Me.btnOffsetUp50.TabIndex = 10
        Me.btnOffsetUp50.Text = ">"
        Me.ToolTip1.SetToolTip(Me.btnOffsetUp50, "+50Hz")
        Me.btnOffsetUp50.UseVisualStyleBackColor = True
        '
        'btnOffsetDn50
        '
        Me.btnOffsetDn50.Location = New System.Drawing.Point(313, 89)
        Me.btnOffsetDn50.Name = "btnOffsetDn50"
        Me.btnOffsetDn50.Size = New System.Drawing.Size(23, 23)
        Me.btnOffsetDn50.TabIndex = 11
        Me.btnOffsetDn50.Text = "<"
        Me.ToolTip1.SetToolTip(Me.btnOffsetDn50, "-50Hz")
        Me.btnOffsetDn50.UseVisualStyleBackColor = True
        '
        'btnOffsetDefault
        '
        Me.btnOffsetDefault.Location = New System.Drawing.Point(342, 89)
        Me.btnOffsetDefault.Name = "btnOffsetDefault"
        Me.btnOffsetDefault.Size = New System.Drawing.Size(23, 23)
        Me.btnOffsetDefault.TabIndex = 12
        Me.btnOffsetDefault.Text = "^"
        Me.ToolTip1.SetToolTip(Me.btnOffsetDefault, "Default")
        Me.btnOffsetDefault.UseVisualStyleBackColor = True
        '
        'btnDn1K
        '
        Me.btnDn1K.Location = New System.Drawing.Point(113, 89)
        Me.btnDn1K.Name = "btnDn1K"
        Me.btnDn1K.Size = New System.Drawing.Size(37, 23)
        Me.btnDn1K.TabIndex = 13
        Me.btnDn1K.Text = "<<"
        Me.ToolTip1.SetToolTip(Me.btnDn1K, "-1KHz")
        Me.btnDn1K.UseVisualStyleBackColor = True
        '
        'btnDefaultDial
        '
        Me.btnDefaultDial.Location = New System.Drawing.Point(192, 88)
        Me.btnDefaultDial.Name = "btnDefaultDial"
        Me.btnDefaultDial.Size = New System.Drawing.Size(23, 23)
        Me.btnDefaultDial.TabIndex = 15
        Me.btnDefaultDial.Text = "^"
        Me.ToolTip1.SetToolTip(Me.btnDefaultDial, "Default")
        Me.btnDefaultDial.UseVisualStyleBackColor = True
        '
        'btnDn500
        '
        Me.btnDn500.Location = New System.Drawing.Point(156, 88)
        Me.btnDn500.Name = "btnDn500"
        Me.btnDn500.Size = New System.Drawing.Size(30, 23)
        Me.btnDn500.TabIndex = 17
        Me.btnDn500.Text = "<"
        Me.ToolTip1.SetToolTip(Me.btnDn500, "-500Hz")
        Me.btnDn500.UseVisualStyleBackColor = True
        '
        'btnUp500
        '
        Me.btnUp500.Location = New System.Drawing.Point(221, 88)
        Me.btnUp500.Name = "btnUp500"
        Me.btnUp500.Size = New System.Drawing.Size(30, 23)
        Me.btnUp500.TabIndex = 18
        Me.btnUp500.Text = ">"
        Me.ToolTip1.SetToolTip(Me.btnUp500, "+500Hz")
        Me.btnUp500.UseVisualStyleBackColor = True
        '
        'btnUp1K
        '
        Me.btnUp1K.Location = New System.Drawing.Point(257, 88)
        Me.btnUp1K.Name = "btnUp1K"
        Me.btnUp1K.Size = New System.Drawing.Size(37, 23)
        Me.btnUp1K.TabIndex = 19
        Me.btnUp1K.Text = ">>"
        Me.ToolTip1.SetToolTip(Me.btnUp1K, "+1KHz")
        Me.btnUp1K.UseVisualStyleBackColor = True
        '
        'lblConnectStatus
        '
        Me.lblConnectStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lblConnectStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblConnectStatus.Location = New System.Drawing.Point(95, 17)
        Me.lblConnectStatus.Name = "lblConnectStatus"
        Me.lblConnectStatus.Size = New System.Drawing.Size(10, 10)
        Me.lblConnectStatus.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.lblConnectStatus, "Green when connected to Fldigi")
        '
        'lblClose
        '
        Me.lblClose.AutoSize = True
        Me.lblClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClose.Location = New System.Drawing.Point(0, 0)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.Size = New System.Drawing.Size(43, 17)
        Me.lblClose.TabIndex = 23
        Me.lblClose.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.lblClose, "Close olctl")
        '
        'lblHelp
        '
        Me.lblHelp.AutoSize = True
        Me.lblHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelp.Location = New System.Drawing.Point(487, 0)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(37, 17)
        Me.lblHelp.TabIndex = 22
        Me.lblHelp.Text = "Help"
        Me.ToolTip1.SetToolTip(Me.lblHelp, "Show Help window")
        '
        'lblMyURL
        '
        Me.lblMyURL.AutoSize = True
        Me.lblMyURL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMyURL.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMyURL.Location = New System.Drawing.Point(400, 94)
        Me.lblMyURL.Name = "lblMyURL"
        Me.lblMyURL.Size = New System.Drawing.Size(117, 17)
        Me.lblMyURL.TabIndex = 24
        Me.lblMyURL.Tag = "http://www.m0xyz.example/olctl"
        Me.lblMyURL.Text = "www.m0xyz.example/olctl"
        Me.ToolTip1.SetToolTip(Me.lblMyURL, "Goto olctl website")
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1000
        '
        'chkAutoLoad
        '
        Me.chkAutoLoad.Enabled = False
        Me.chkAutoLoad.Name = "chkAutoLoad"
        Me.chkAutoLoad.Visible = False
        '
        'lblIsDownloaded
        '
        Me.lblIsDownloaded.Name = "lblIsDownloaded"
        Me.lblIsDownloaded.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(523, 118)
        Me.Controls.Add(Me.lblMyURL)
        Me.Controls.Add(Me.lblClose)
        Me.Controls.Add(Me.lblHelp)
        Me.Controls.Add(Me.lblConnectStatus)
        Me.Controls.Add(Me.btnUp1K)
        Me.Controls.Add(Me.btnUp500)
        Me.Controls.Add(Me.btnDn500)
        Me.Controls.Add(Me.btnDefaultDial)
        Me.Controls.Add(Me.btnDn1K)
        Me.Controls.Add(Me.btnOffsetDefault)
        Me.Controls.Add(Me.btnOffsetDn50)
        Me.Controls.Add(Me.btnOffsetUp50)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblCentre)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblOffset)
        Me.Controls.Add(Me.lblFreq)
        Me.Controls.Add(Me.cboMode)
        Me.Controls.Add(Me.cboBand)
        Me.Controls.Add(Me.chkAutoLoad)
        Me.Controls.Add(Me.lblIsDownloaded)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Olivia Frequency Controller for Fldigi de MM0XYZ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboBand As System.Windows.Forms.ComboBox
    Friend WithEvents cboMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblFreq As System.Windows.Forms.Label
    Friend WithEvents lblOffset As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblCentre As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnOffsetUp50 As System.Windows.Forms.Button
    Friend WithEvents btnOffsetDn50 As System.Windows.Forms.Button
    Friend WithEvents btnOffsetDefault As System.Windows.Forms.Button
    Friend WithEvents btnDn1K As System.Windows.Forms.Button
    Friend WithEvents btnDefaultDial As System.Windows.Forms.Button
    Friend WithEvents btnDn500 As System.Windows.Forms.Button
    Friend WithEvents btnUp500 As System.Windows.Forms.Button
    Friend WithEvents btnUp1K As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents lblConnectStatus As System.Windows.Forms.Label
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents lblClose As System.Windows.Forms.Label
    Friend WithEvents lblMyURL As System.Windows.Forms.Label
    Friend WithEvents chkAutoLoad As System.Windows.Forms.CheckBox
    Friend WithEvents lblIsDownloaded As System.Windows.Forms.Label

End Class
