''' <summary>
''' Dialog that edits the main form's KeepOnTop and EnableAutoload settings and lists version
''' details. Load copies the stored settings into the check boxes, snapshots the main form's
''' autoload check state and fills the About list from Globals.BandPlanStatus. OK applies the
''' choices to frmMain's controls and TopMost, then writes them back to DefaultSettings. Cancel
''' closes without touching either.
''' </summary>
Public Class frmConfig

    ''' <summary>
    ''' Holds frmMain.chkAutoLoad's state from when the dialog opened, because disabling autoload
    ''' overwrites that control with Unchecked.
    ''' </summary>
    Private chkAutoloadState As System.Windows.Forms.CheckState

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        'Me.chkKeepOnTop.Checked and Me.chkEnableAutoload.Checked have been set
        If Me.chkEnableAutoload.CheckState = CheckState.Unchecked Then
            ' Disabling autoload hides both the main check box and the downloaded label, and
            ' clears the check so it cannot stay active while hidden.
            My.Forms.frmMain.chkAutoLoad.CheckState = CheckState.Unchecked
            My.Forms.frmMain.chkAutoLoad.Enabled = False
            My.Forms.frmMain.chkAutoLoad.Visible = False
            My.Forms.frmMain.lblIsDownloaded.Visible = False
        Else
            My.Forms.frmMain.chkAutoLoad.Enabled = True
            My.Forms.frmMain.chkAutoLoad.Visible = True
            My.Forms.frmMain.chkAutoLoad.CheckState = Me.chkAutoloadState    'restore original state
            My.Forms.frmMain.lblIsDownloaded.Visible = True
            My.Forms.frmMain.lblIsDownloaded.BackColor = My.Forms.frmMain.BackColor
        End If

        If (Me.chkKeepOnTop.Checked) Then
            My.Forms.frmMain.TopMost = True
        Else
            My.Forms.frmMain.TopMost = False
        End If

        ' Both settings are stored as CheckState values rather than Booleans.
        With My.Forms.frmMain.DefaultSettings 'commit settings
            .KeepOnTop = Me.chkKeepOnTop.CheckState
            .EnableAutoload = Me.chkEnableAutoload.CheckState
        End With

        Me.Close()

    End Sub

    Private Sub chkEnableAutoload_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableAutoload.CheckedChanged

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.chkEnableAutoload.CheckState = My.Forms.frmMain.DefaultSettings.EnableAutoload
        Me.chkKeepOnTop.CheckState = My.Forms.frmMain.DefaultSettings.KeepOnTop
        ' Read before OK can change the control, so re-enabling autoload restores the state from
        ' when the dialog opened.
        Me.chkAutoloadState = My.Forms.frmMain.chkAutoLoad.CheckState

        Dim szTempString As String
        Dim lb As System.Windows.Forms.ListBox
        lb = Me.lstAbout
        lb.Items.Clear()

        szTempString = "AppVer: " & Application.ProductVersion
        lb.Items.Add(szTempString)
        ' Version and date share one line, separated by a space, and the plan source follows as
        ' its own list entry.
        szTempString = "DBVer:  " & Globals.BandPlanStatus.PlanVer & " " & Globals.BandPlanStatus.PlanDate
        lb.Items.Add(szTempString)
        szTempString = Globals.BandPlanStatus.PlanSource
        lb.Items.Add(szTempString)

    End Sub

    Private Sub chkKeepOnTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKeepOnTop.CheckedChanged

    End Sub
End Class
