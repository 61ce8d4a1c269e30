''' <summary>
''' Shows a notice that the application is already running, then counts down once a second and ends
''' the whole process at zero. Load sets the count and starts the timer; each Tick lowers it,
''' refreshes the label, and at zero stops the timer, closes the form and calls End.
''' </summary>
Public Class frmAlreadyRunning

    Const CountdownSecs As Long = 5
    Dim Countdown As Long

    Private Sub frmAlreadyRunning_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = Application.ProductName
        Me.Label1.Text = Application.ProductName & " is already running." & vbNewLine & _
            "Terminating this instance in"
        Me.Countdown = frmAlreadyRunning.CountdownSecs
        Me.lblCountdown.Text = Me.Countdown.ToString
        'run down for a few seconds, then exit
        Me.Timer1.Interval = 1000 '1 second
        Me.Timer1.Enabled = True
        Me.Timer1.Start() ' start it

    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Me.Countdown -= 1

        ' With CountdownSecs at 5 the label shows 5, then 4 down to 1, and the fifth tick ends the
        ' process.
        If Me.Countdown < 1 Then
            Timer1.Enabled = False
            Me.Close()
            End
        End If

        Me.lblCountdown.Text = Me.Countdown.ToString
        Me.Timer1.Start()
    End Sub
End Class
