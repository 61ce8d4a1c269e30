' Runs the main window that steers a dial frequency and an audio offset through a FreqControl
' object, using band plans read from bandplans.txt and user settings from an INI file. Load picks
' the path separator for the platform, builds the band table, fills the band list and then
' restores the saved band, mode and offset. The combo box events copy table entries into
' FreqControl, and the mouse wheel, buttons and right-clicks then adjust or reset those values,
' with the wheel step held in ScrollMultiplier by the key handlers. Timer2 checks the connection
' every two seconds and switches Timer1 on or off; Timer1 pulls carrier and frequency back into
' FreqControl. Closing asks for confirmation and then writes the settings.
Imports CookComputing.XmlRpc

Public Class frmMain
    ''' <summary>
    ''' Wheel step used by the three MouseWheel handlers; frmMain_KeyDownOrUp sets it to 1, 10 or
    ''' 100.
    ''' </summary>
    Public ScrollMultiplier As Long = 1
    Private Const NumBands As Integer = 10
    Private Const NumModesPerBand As Integer = 6
    Public BandNames() As String
    Public ModeNames() As String
    ''' <summary>
    ''' One record per band, built by LoadBandPlans and indexed by the band combo's SelectedIndex.
    ''' </summary>
    Public BandTable() As FreqRec
    Public FreqControl As New FreqControl
    Public ConfigFile As String = ""

    Public DefaultSettings As DefaultsStruct
    ''' <summary>
    ''' Fallback values handed to GetKeyValueWithDefault in frmMain_Load when the INI file lacks a
    ''' key.
    ''' </summary>
    Public Structure DefaultsStruct
        Dim X As Integer
        Dim Y As Integer
        Dim Band As Integer
        Dim Mode As Integer
        Dim Offset As Integer
        Dim KeepOnTop As CheckState
        Dim EnableAutoload As CheckState
    End Structure

    ''' <summary>
    ''' Freq, Offset and Mode are grown together, so position j in each describes the same plan
    ''' entry, and j matches the mode combo's SelectedIndex.
    ''' </summary>
    Public Structure FreqRec
        Dim Mode() As String
        Dim Freq() As Double
        dim Offset() as Single
    End Structure

    Private Function GetResource(ByVal ResourceName As String) As String
        ' The object from the resource manager is converted implicitly to String.
        Return My.Resources.ResourceManager.GetObject(ResourceName)
    End Function

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iniFname As String

        ' Sets the shared DirSeparator and OSName used for file paths and for the link label; an
        ' unmatched platform only gets the separator and keeps OSName as it was.
        Select Case Environment.OSVersion.Platform
            Case PlatformID.Unix
                DirSeparator = "/"
                OSName = "nix"

            Case PlatformID.Win32S, PlatformID.Win32Windows, PlatformID.Win32NT, PlatformID.WinCE
                DirSeparator = "\"
                OSName = "windows"

            Case PlatformID.MacOSX
                DirSeparator = "/"
                OSName = "OSX"

            Case Else
                DirSeparator = "/"
        End Select

        lblMyURL.Enabled = False
        lblMyURL.Visible = False
        ' The link label is shown on Windows and Unix but underlined only on Windows, matching
        ' lblMyURL_Click, which acts only when OSName contains windows.
        If OSName = "windows" Then
            lblMyURL.Enabled = True
            lblMyURL.Visible = True
            lblMyURL.Font = New Font(lblMyURL.Font.Name, lblMyURL.Font.Size, FontStyle.Underline)
        End If
        If OSName = "nix" Then
            lblMyURL.Enabled = True
            lblMyURL.Visible = True
            lblMyURL.Font = New Font(lblMyURL.Font.Name, lblMyURL.Font.Size, FontStyle.Regular)
        End If

        ToolTip1.SetToolTip(Me, Application.ProductName & vbCrLf & "V " & My.Application.Info.Version.ToString & vbCrLf & My.Application.Info.Copyright)
        Dim s As String
        s = "Use mouse scrollwheel to change" & vbCrLf & "Ctrl + scrollwheel = 10x" & vbCrLf & "Shift + scrollwheel = 100x"
        ToolTip1.SetToolTip(lblFreq, s)
        ToolTip1.SetToolTip(lblCentre, s)
        ToolTip1.SetToolTip(lblOffset, s)

        With DefaultSettings
            .X = 100
            .Y = .X
            .Band = 3
            .Mode = 0
            .Offset = 1500
        End With

        MakeXMLProxies()
        With FreqControl
            .CheckConnected()
            .CentreControl = lblCentre
            .DialControl = lblFreq
            .OffsetControl = lblOffset

            .OffsetFrequency = 1500
            .DialFrequency = 3581000
            .ModeAsByte = 0
            .Mode = "8-250"
        End With

        ' The band plans must be loaded before the band list is filled and before BandTable is
        ' indexed below; bands with an empty name are not added to the list.
        LoadBandPlans()
        For i As Integer = BandNames.GetLowerBound(0) To BandNames.GetUpperBound(0)
            With cboBand
                If BandNames(i) <> "" Then .Items.Add(BandNames(i))
            End With
        Next

        iniFname = Application.UserAppDataPath
        For i As Integer = iniFname.Length To 1 Step -1
            If InStr(i, iniFname, DirSeparator) Then
                iniFname = Microsoft.VisualBasic.Mid(iniFname, 1, i - 1)
                Exit For
            End If
        Next
        ConfigFile = iniFname & DirSeparator & Application.ProductName & ".ini"

        Dim myIniFile As New IniFileNew
        ' A missing or unreadable file is only traced; the defaults passed to
        ' GetKeyValueWithDefault below then apply.
        Try
            myIniFile.Load(ConfigFile, False)
        Catch ex As System.Exception
            Trace.WriteLine(ex.Message)
        End Try

        Me.Left = Val(myIniFile.GetKeyValueWithDefault("Form", "Left", DefaultSettings.X.ToString))
        Me.Top = Val(myIniFile.GetKeyValueWithDefault("Form", "Top", DefaultSettings.Y.ToString))

        With FreqControl
            ' Setting cboBand.SelectedIndex raises cboBand_SelectedIndexChanged, which rebuilds
            ' the mode list and selects mode 0, which in turn copies that mode's dial, offset and
            ' name into FreqControl. Setting cboMode next does the same for the saved mode, so the
            ' saved offset has to be applied after both, and the dial is then taken from the table
            ' again. A saved index outside a list's range makes SelectedIndex throw.
            .Band = Val(myIniFile.GetKeyValueWithDefault("Freq", "Band", DefaultSettings.Band.ToString))
            cboBand.SelectedIndex = .Band

            .ModeAsByte = Val(myIniFile.GetKeyValueWithDefault("Freq", "Mode", DefaultSettings.Mode.ToString))
            cboMode.SelectedIndex = .ModeAsByte

            .OffsetFrequency = Val(myIniFile.GetKeyValueWithDefault("Freq", "OffsetFrequency", DefaultSettings.Offset.ToString))
            .DialFrequency = BandTable(.Band).Freq(.ModeAsByte)
        End With

        Refresh()
        ' KeyPreview lets the form see modifier keys while a frequency label holds focus.
        ' frmMain_KeyDownOrUp depends on this to set the wheel step.
        KeyPreview = True
        ' Timer1 stays off until Timer2 sees a connection.
        Timer2.Interval = 2000
        Timer2.Enabled = True
        Timer1.Enabled = False

    End Sub

    Public Sub LoadBandPlans()
        Dim sBandFilePath As String
        ' bandplans.txt is read from the program folder as an INI file: [Bands] holds NumBands and
        ' names keyed 0,1,...; [Modes] holds NumModes and names; each [Plan.i] holds entries keyed
        ' 0,1,... as freq,offset,modeIndex. A load failure ends the program.
        sBandFilePath = Application.StartupPath & DirSeparator & "bandplans.txt"

        Dim BandFile As New IniFile
        Try
            BandFile.Load(sBandFilePath, False)
        Catch ex As System.Exception
            Trace.WriteLine(ex.Message)
            MsgBox("Fatal Error trying to load up Bandplans database." & vbCrLf & "Please try reinstalling program" & vbCrLf & "Program will now end")
            End
        End Try

        ' NumBands is held in a Byte, so values above 255 overflow.
        Dim iNumBands As Byte
        iNumBands = Val(BandFile.GetKeyValue("Bands", "NumBands"))
        For i As Integer = 0 To iNumBands - 1
            Dim sBandName As String
            sBandName = BandFile.GetKeyValue("Bands", i.ToString)
            ReDim Preserve BandNames(i)
            BandNames(i) = sBandName
        Next

        For i As Integer = 0 To CInt(Val(BandFile.GetKeyValue("Modes", "NumModes"))) - 1
            Dim sModeName As String
            sModeName = BandFile.GetKeyValue("Modes", i.ToString)
            ReDim Preserve ModeNames(i)
            ModeNames(i) = sModeName
        Next

        ' BandTable gets iNumBands + 1 slots, one more than the loop fills; the extra record keeps
        ' Nothing arrays.
        ReDim Preserve BandTable(iNumBands)
        For i As Integer = 0 To iNumBands - 1
            Dim sSection As String
            sSection = "Plan." & i.ToString

            Dim j As Integer
            j = 0
            Dim sval As String = ""
            ' Entries are read until a key yields an empty string, so numbering in a Plan section
            ' must run contiguously from 0. Example: key 0 = "3583250,1500,2" gives Freq(0) =
            ' 3583250, Offset(0) = 1500 and Mode(0) = ModeNames(2).
            Do
                sval = BandFile.GetKeyValue(sSection, j.ToString)
                If sval = "" Then Exit Do

                Dim Data() As String
                Data = Split(sval, ",")

                ReDim Preserve BandTable(i).Freq(j)
                BandTable(i).Freq(j) = Data(0)

                ReDim Preserve BandTable(i).Offset(j)
                BandTable(i).Offset(j) = Data(1)

                ReDim Preserve BandTable(i).Mode(j)
                ' The third field is converted implicitly to an index into ModeNames, so it must
                ' refer to a mode listed in [Modes].
                BandTable(i).Mode(j) = ModeNames(Data(2))

                j = j + 1
            Loop While sval <> ""
        Next

    End Sub

    Private Sub SaveSettings(IniFilePath As String)
        ' A fresh IniFile is built and saved, so the file holds only these keys after each save.
        ' The dial frequency is not stored; frmMain_Load takes it from the band table for the
        ' saved band and mode.
        Dim IniFile As New IniFile
        IniFile.AddSection("Form").AddKey("Top").Value = Me.Top.ToString
        IniFile.AddSection("Form").AddKey("Left").Value = Me.Left.ToString
        IniFile.AddSection("Freq").AddKey("Band").Value = FreqControl.Band.ToString
        IniFile.AddSection("Freq").AddKey("Mode").Value = cboMode.SelectedIndex.ToString
        IniFile.AddSection("Freq").AddKey("OffsetFrequency").Value = FreqControl.OffsetFrequency.ToString
        IniFile.Save(IniFilePath)
    End Sub

    Private Sub cboBand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBand.SelectedIndexChanged
        ' i is left at the upper bound plus 1 when the loop runs to the end, or at the index of
        ' the first empty name. i = 0 therefore means the band has no modes, and nothing is
        ' selected. A band without plan entries has no Mode array and skips the loop.
        Dim i As Byte
        Dim b As Byte = cboBand.SelectedIndex
        FreqControl.Band = b
        cboMode.Items.Clear()

        If BandTable(b).Mode IsNot Nothing Then
            For i = 0 To BandTable(b).Mode.GetUpperBound(0)
                If BandTable(b).Mode(i) = "" Then Exit For
                cboMode.Items.Add(BandTable(b).Mode(i))
            Next
        End If
        If i > 0 Then
            cboMode.SelectedIndex = 0
        End If
    End Sub

    Private Sub cboMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMode.SelectedIndexChanged
        ' m indexes the chosen band's parallel arrays directly, which holds because the mode list
        ' was filled from BandTable(b).Mode in order. Dial, offset and mode name all take the
        ' table's values, discarding any manual adjustment.
        Dim b As Byte = cboBand.SelectedIndex
        Dim m As Byte = cboMode.SelectedIndex

        With FreqControl
            .Band = b
            .DialFrequency = BandTable(b).Freq(m)
            .OffsetFrequency = BandTable(b).Offset(m)
            .Mode = BandTable(b).Mode(m)
            .ModeAsByte = m
        End With
    End Sub

    ''' <summary>
    ''' The step is ScrollMultiplier, so one notch with Ctrl held moves the dial by 10 and with
    ''' Shift by 100; a Delta of zero counts as downward.
    ''' </summary>
    Private Sub lblDial_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblFreq.MouseWheel
        If e.Delta > 0 Then
            Trace.WriteLine("Scrolled up!")
            With FreqControl
                .DialFrequency = .DialFrequency + (1 * ScrollMultiplier)
            End With
        Else
            Trace.WriteLine("Scrolled down!")
            With FreqControl
                .DialFrequency = .DialFrequency - (1 * ScrollMultiplier)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Same stepping as the dial wheel, applied to OffsetFrequency.
    ''' </summary>
    Private Sub lblOffset_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblOffset.MouseWheel
        If e.Delta > 0 Then
            Trace.WriteLine("Scrolled up!")
            With FreqControl
                .OffsetFrequency = .OffsetFrequency + (1 * ScrollMultiplier)
            End With
        Else
            Trace.WriteLine("Scrolled down!")
            With FreqControl
                .OffsetFrequency = .OffsetFrequency - (1 * ScrollMultiplier)
            End With
        End If
    End Sub

    Private Sub lblCentre_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblCentre.MouseWheel
        ' Steps CentreFrequency with the same multiplier as the other two wheels.
        lblCentre.Select()

        If e.Delta > 0 Then
            Trace.WriteLine("Scrolled up!")
            With FreqControl
                .CentreFrequency = .CentreFrequency + (1 * ScrollMultiplier)
            End With
        Else
            Trace.WriteLine("Scrolled down!")
            With FreqControl
                .CentreFrequency = .CentreFrequency - (1 * ScrollMultiplier)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Handles both key down and key up, so releasing a modifier sets the step back to 1. Modifiers
    ''' must match exactly: Ctrl and Shift together leave the step at 1.
    ''' </summary>
    Private Sub frmMain_KeyDownOrUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, Me.KeyUp
        ScrollMultiplier = 1
        If e.Modifiers = Keys.Control Then ScrollMultiplier = 10
        If e.Modifiers = Keys.Shift Then ScrollMultiplier = 100
    End Sub

    ''' <summary>
    ''' Right-click restores both dial and offset of the selected table entry, whereas the offset
    ''' and dial labels each restore only their own value.
    ''' </summary>
    Private Sub lblCentre_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblCentre.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim b As Byte = cboBand.SelectedIndex
            Dim m As Byte = cboMode.SelectedIndex
            With FreqControl
                .DialFrequency = BandTable(b).Freq(m)
                .OffsetFrequency = BandTable(b).Offset(m)
            End With
        End If
    End Sub

    Private Sub lblOffset_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblOffset.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim b As Byte = cboBand.SelectedIndex
            Dim m As Byte = cboMode.SelectedIndex
            With FreqControl
                .OffsetFrequency = BandTable(b).Offset(m)
            End With
        End If
    End Sub

    Private Sub lblFreq_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblFreq.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim b As Byte = cboBand.SelectedIndex
            Dim m As Byte = cboMode.SelectedIndex
            With FreqControl
                .DialFrequency = BandTable(b).Freq(m)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Focusing a label when the pointer enters it sends wheel events to that label rather than to
    ''' the control that last had focus.
    ''' </summary>
    Private Sub lblCentre_MouseEnter(sender As Object, e As EventArgs) Handles lblCentre.MouseEnter
        DirectCast(sender, Label).Focus()
    End Sub

    Private Sub lblOffset_MouseEnter(sender As Object, e As EventArgs) Handles lblOffset.MouseEnter
        DirectCast(sender, Label).Focus()
    End Sub

    Private Sub lblFreq_MouseEnter(sender As Object, e As EventArgs) Handles lblFreq.MouseEnter
        DirectCast(sender, Label).Focus()
    End Sub

    ''' <summary>
    ''' The fixed buttons step the dial by 500 or 1000 and the offset by 50, independent of
    ''' ScrollMultiplier.
    ''' </summary>
    Private Sub btnDn1K_Click(sender As Object, e As EventArgs) Handles btnDn1K.Click
        With FreqControl
            .DialFrequency = .DialFrequency - 1000
        End With
    End Sub

    Private Sub btnDn500_Click(sender As Object, e As EventArgs) Handles btnDn500.Click
        With FreqControl
            .DialFrequency = .DialFrequency - 500
        End With
    End Sub

    Private Sub btnDefaultDial_Click(sender As Object, e As EventArgs) Handles btnDefaultDial.Click
        Dim b As Byte = cboBand.SelectedIndex
        Dim m As Byte = cboMode.SelectedIndex

        With FreqControl
            .DialFrequency = BandTable(b).Freq(m)
        End With

    End Sub

    Private Sub btnUp500_Click(sender As Object, e As EventArgs) Handles btnUp500.Click
        With FreqControl
            .DialFrequency = .DialFrequency + 500
        End With
    End Sub

    Private Sub btnUp1K_Click(sender As Object, e As EventArgs) Handles btnUp1K.Click
        With FreqControl
            .DialFrequency = .DialFrequency + 1000
        End With
    End Sub

    Private Sub btnOffsetDn50_Click(sender As Object, e As EventArgs) Handles btnOffsetDn50.Click
        With FreqControl
            .OffsetFrequency = .OffsetFrequency - 50
        End With
    End Sub

    Private Sub btnOffsetDefault_Click(sender As Object, e As EventArgs) Handles btnOffsetDefault.Click
        Dim b As Byte = cboBand.SelectedIndex
        Dim m As Byte = cboMode.SelectedIndex
        With FreqControl
            .OffsetFrequency = BandTable(b).Offset(m)
        End With
    End Sub

    Private Sub btnOffsetUp50_Click(sender As Object, e As EventArgs) Handles btnOffsetUp50.Click
        With FreqControl
            .OffsetFrequency = .OffsetFrequency + 50
        End With
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Reads carrier and frequency through FreqControl and assigns them only when they differ
        ' from the current values, so unchanged readings cause no assignment.
        If FreqControl.Connected Then

            With FreqControl
                Dim iCarrier As Integer
                iCarrier = .Get_Carrier()
                If .OffsetFrequency - iCarrier <> 0 Then .OffsetFrequency = iCarrier

                Dim dFrequency As Double
                dFrequency = .GetFldigiFreq()
                If .DialFrequency - dFrequency <> 0 Then .DialFrequency = dFrequency

            End With
        End If
        Timer1.Enabled = True
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' Runs every 2000 ms: a positive check turns the status label green and starts Timer1
        ' polling, a failed one restores the form colour and stops it.
        If FreqControl.CheckConnected() Then
            lblConnectStatus.BackColor = Color.LimeGreen
            Timer1.Enabled = True
        Else
            lblConnectStatus.BackColor = Me.BackColor
            Timer1.Enabled = False
        End If
        Timer2.Enabled = True
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is cancelled unless the user confirms in AppClose.
        If AppClose() = True Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub

    Private Function AppClose() As Boolean
        If MsgBox("Are you sure you want to CLOSE the program ?", _
            vbYesNo, _
            "MM0XYZ Olivia Freq Control") = vbYes Then
            AppClose = True
            ' Settings are saved only on a confirmed close, to the path worked out in
            ' frmMain_Load.
            SaveSettings(ConfigFile)
        Else
            AppClose = False
        End If
    End Function

    Private Sub frmMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Refresh()
    End Sub

    Private Sub lblHelp_Click(sender As Object, e As EventArgs) Handles lblHelp.Click
        frmHelp.Show()
    End Sub

    Private Sub lblClose_Click(sender As Object, e As EventArgs) Handles lblClose.Click
        Me.Close()
    End Sub

    Private Sub lblMyURL_Click(sender As Object, e As EventArgs) Handles lblMyURL.Click
        ' The target is read from the label's Tag and started only on Windows; on Unix the label
        ' shows but a click does nothing.
        If InStr(OSName, "windows") > 0 Then System.Diagnostics.Process.Start(lblMyURL.Tag)
    End Sub
End Class
