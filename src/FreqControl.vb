''' <summary>
''' Holds the dial, offset and Olivia mode, shows them on the three frequency labels and, while
''' connected, sends every change to fldigi. A call that fails marks the link down until the next
''' CheckConnected.
''' </summary>
Public Class FreqControl

    Public Connected As Boolean
    Public CentreControl As Label
    Public DialControl As Label
    Public OffsetControl As Label
    Public Band As Integer
    Public ModeAsByte As Byte

    Private mDialFrequency As Double
    Private mOffsetFrequency As Integer

    ''' <summary>
    ''' The dial frequency in Hz.
    ''' </summary>
    Public Property DialFrequency() As Double
        Get
            Return mDialFrequency
        End Get
        Set(ByVal value As Double)
            mDialFrequency = value
            ShowFrequencies()
            CallFldigi(Sub() Fldigi.SetFrequency(mDialFrequency))
        End Set
    End Property

    ''' <summary>
    ''' The audio offset in Hz, which fldigi calls the carrier.
    ''' </summary>
    Public Property OffsetFrequency() As Integer
        Get
            Return mOffsetFrequency
        End Get
        Set(ByVal value As Integer)
            mOffsetFrequency = value
            ShowFrequencies()
            CallFldigi(Sub() Fldigi.SetCarrier(mOffsetFrequency))
        End Set
    End Property

    ''' <summary>
    ''' The RF-out frequency in Hz, dial plus offset. Setting it keeps the offset and moves the dial.
    ''' </summary>
    Public Property CentreFrequency() As Double
        Get
            Return mDialFrequency + mOffsetFrequency
        End Get
        Set(ByVal value As Double)
            DialFrequency = value - mOffsetFrequency
        End Set
    End Property

    ''' <summary>
    ''' The Olivia mode as tones-bandwidth, such as "8-250", which fldigi names OLIVIA-8/250.
    ''' </summary>
    Public WriteOnly Property Mode() As String
        Set(ByVal value As String)
            CallFldigi(Sub()
                           Fldigi.SetByName("OLIVIA-" & value.Replace("-", "/"))
                           ' fldigi puts the carrier back to 1500 on a mode change.
                           Fldigi.SetCarrier(mOffsetFrequency)
                       End Sub)
        End Set
    End Property

    Public Function CheckConnected() As Boolean
        Connected = True
        CallFldigi(Sub() Fldigi.Version())
        Return Connected
    End Function

    ''' <summary>
    ''' fldigi's carrier, or the offset held here when fldigi does not answer.
    ''' </summary>
    Public Function Get_Carrier() As Integer
        Dim iCarrier As Integer = mOffsetFrequency
        CallFldigi(Sub() iCarrier = Fldigi.GetCarrier())
        Return iCarrier
    End Function

    ''' <summary>
    ''' fldigi's dial frequency, or the dial held here when fldigi does not answer.
    ''' </summary>
    Public Function GetFldigiFreq() As Double
        Dim dFrequency As Double = mDialFrequency
        CallFldigi(Sub() dFrequency = Fldigi.GetFrequency())
        Return dFrequency
    End Function

    Private Sub CallFldigi(ByVal rpcCall As Action)
        If Not Connected Then Return
        Try
            rpcCall()
        Catch ex As System.Exception
            Trace.WriteLine(ex.Message)
            Connected = False
        End Try
    End Sub

    ''' <summary>
    ''' Dial and RF out in kHz with three decimals, offset in Hz.
    ''' </summary>
    Private Sub ShowFrequencies()
        DialControl.Text = Format(mDialFrequency / 1000, "0.000")
        OffsetControl.Text = mOffsetFrequency.ToString
        CentreControl.Text = Format(CentreFrequency / 1000, "0.000")
    End Sub

End Class
