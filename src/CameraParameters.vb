''' <summary>
''' Holds one recording channel's camera settings in on-screen controls and turns them into bit-rate
''' and daily storage estimates. Most properties read or write the controls directly rather than
''' fields. When a selection, the motion value or the sub-stream checkbox changes, the handler calls
''' UpdateEstimates. That method asks the BitRates calculator for main and sub-stream kbps, writes
''' them back, flags main rates above BitRateMbpsMainMax, stores the GetStoragePerDayGb result and
''' raises ParametersChanged. Manual edits of the main bit rate recompute storage without raising
''' that event.
''' </summary>
Public Class CameraParameters
    Dim _channelNumber As Integer

    Private _bitRateCalculator As New BitRates
    Private _recorderType As RecorderType
    ''' <summary>
    ''' Held in Mbps but compared with kbps values after multiplying by 1000, so 8 allows up to 8000
    ''' kbps. Setting it does not re-run the limit check.
    ''' </summary>
    Private _bitRateMbpsMainMax As Integer
    ''' <summary>
    ''' A fraction added on top of the raw size: 0.25 multiplies storage by 1.25.
    ''' </summary>
    Private _raidOverhead As Double

    Public Property RecorderType() As RecorderType
        Get
            Return _recorderType
        End Get
        Set(ByVal value As RecorderType)
            _recorderType = value
        End Set
    End Property

    Public Property ChannelNumber() As Integer
        Get
            Return _channelNumber
        End Get
        Set(ByVal value As Integer)
            _channelNumber = value
            ' Assigning the channel also resets the camera name to its default, overwriting any
            ' name the user typed; ClearResults relies on this.
            LabelChannelNumber.Text = String.Format("Channel {0}", value)
            TextBoxCameraName.Text = String.Format("Camera {0}", value)
        End Set
    End Property

    Public ReadOnly Property CameraName() As String
        Get
            Return TextBoxCameraName.Text
        End Get
    End Property

    Public Property ResolutionMainIndex() As Integer
        Get
            Return ComboBoxResolutionMain.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            ComboBoxResolutionMain.SelectedIndex = value
        End Set
    End Property

    Public ReadOnly Property ResolutionMainText() As String
        Get
            Return ComboBoxResolutionMain.Text
        End Get
    End Property

    Public Property FrameRateMain() As Integer
        Get
            ' Returns the selected index, or -1 when nothing is picked, not a frame rate;
            ' CopyValuesFrom pairs it with the matching setter.
            Return ComboBoxFrameRateMain.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            ComboBoxFrameRateMain.SelectedIndex = value
        End Set
    End Property

    Public ReadOnly Property FrameRateMainText() As String
        Get
            Return ComboBoxFrameRateMain.Text
        End Get
    End Property

    Public Property BitRateKbpsMain() As Integer
        Get
            ' NumericUpDown.Value is a Decimal and is narrowed to Integer here. Assigning a value
            ' outside the control's Minimum/Maximum throws ArgumentOutOfRangeException.
            Return NumericUpDownBitRateMain.Value
        End Get
        Set(ByVal value As Integer)
            NumericUpDownBitRateMain.Value = value
        End Set
    End Property

    Public Property BitRateMbpsMainMax() As Integer
        Get
            Return _bitRateMbpsMainMax
        End Get
        Set(ByVal value As Integer)
            _bitRateMbpsMainMax = value
        End Set
    End Property

    Public Property IncludeSubStream() As Boolean
        Get
            Return CheckBoxSubStream.Checked
        End Get
        Set(ByVal value As Boolean)
            CheckBoxSubStream.Checked = value
        End Set
    End Property

    Public Property ResolutionSubStreamIndex() As Integer
        Get
            Return ComboBoxResolutionSubStream.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            ComboBoxResolutionSubStream.SelectedIndex = value
        End Set
    End Property

    Public ReadOnly Property ResolutionSubStreamText() As String
        Get
            Return ComboBoxResolutionSubStream.Text
        End Get
    End Property

    Public Property FrameRateSubStreamIndex() As Integer
        Get
            Return ComboBoxFrameRateSubStream.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            ComboBoxFrameRateSubStream.SelectedIndex = value
        End Set
    End Property

    Public ReadOnly Property FrameRateSubStreamText() As String
        Get
            Return ComboBoxFrameRateSubStream.Text
        End Get
    End Property

    Public Property BitRateKbpsSubStream() As Integer
        Get
            If String.IsNullOrEmpty(LabelBitRateSubStream.Text) Then
                ' Nothing as an Integer is 0, so an empty label reads as a zero bit rate.
                Return Nothing
            Else
                ' The label is only written by the setter below as a plain integer, so it parses
                ' back to the same number.
                Return Convert.ToInt32(LabelBitRateSubStream.Text)
            End If
        End Get
        Set(ByVal value As Integer)
            LabelBitRateSubStream.Text = String.Format("{0}", value)
        End Set
    End Property

    Public Property Motion() As Integer
        Get
            Return NumericUpDownMotion.Value
        End Get
        Set(ByVal value As Integer)
            NumericUpDownMotion.Value = value
        End Set
    End Property

    Public Property StoragePerDayGb() As Double
        Get
            If String.IsNullOrEmpty(LabelStoragePerDay.Text) Then
                ' Nothing as a Double is 0.
                Return Nothing
            Else
                ' The label keeps three decimals, so the getter returns the rounded figure:
                ' 1.23456 is stored as "1.235" and read back as 1.235.
                Return Convert.ToDouble(LabelStoragePerDay.Text)
            End If
        End Get
        Set(ByVal value As Double)
            LabelStoragePerDay.Text = String.Format("{0:0.000}", value)
        End Set
    End Property

    Public ReadOnly Property BitRateKbps() As Integer
        Get
            Dim mainStream As Integer = BitRateKbpsMain
            If Not IncludeSubStream Then
                Return mainStream
            Else
                ' The sub-stream rate is counted only while its checkbox is ticked.
                Return mainStream + BitRateKbpsSubStream
            End If
        End Get
    End Property

    Public Property RaidOverhead() As Double
        Get
            Return _raidOverhead
        End Get
        Set(ByVal value As Double)
            ' Skipping unchanged values avoids a needless recompute and a ParametersChanged event.
            If _raidOverhead = value Then
                Return
            End If
            _raidOverhead = value
            UpdateEstimates()
        End Set
    End Property

    ''' <summary>
    ''' Each main and sub-stream selection change and each motion change reruns the full estimate.
    ''' </summary>
    Public Sub ComboBoxResolution_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxResolutionMain.SelectedIndexChanged
        UpdateEstimates()
    End Sub

    Public Sub ComboBoxFrameRate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxFrameRateMain.SelectedIndexChanged
        UpdateEstimates()
    End Sub

    Public Sub CheckBoxSubStream_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSubStream.CheckedChanged
        ' Toggling the checkbox shows or hides the sub-stream controls, and that setter recomputes
        ' the estimates.
        SubBitRateControlsVisible = CheckBoxSubStream.Checked
    End Sub

    Public Sub ComboBoxResolutionSubStream_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxResolutionSubStream.SelectedIndexChanged
        UpdateEstimates()
    End Sub

    Public Sub ComboBoxFrameRateSubStream_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxFrameRateSubStream.SelectedIndexChanged
        UpdateEstimates()
    End Sub

    Public Sub NumericUpDownMotion_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownMotion.ValueChanged
        UpdateEstimates()
    End Sub

    Public Sub UpdateEstimates()
        ' Clears every error first so a stale limit warning disappears when the rate drops back
        ' under the limit.
        ErrorProvider.Clear()
        Dim index As Integer = ComboBoxResolutionMain.SelectedIndex
        Dim text As String = ComboBoxFrameRateMain.Text
        Dim value As Integer = _bitRateCalculator.GetBitRateKbpsMain(text, index)
        ' If the value changes, this assignment fires NumericUpDownBitRateMain_ValueChanged, which
        ' checks the limit and updates storage before the next lines run.
        BitRateKbpsMain = value
        ' With a 4 Mbps recorder, 4096 kbps exceeds 4000 and is flagged.
        If value > BitRateMbpsMainMax * 1000 Then
            ErrorProvider.SetError(NumericUpDownBitRateMain, "Exceeds recorder's limits")
        End If
        index = ComboBoxResolutionSubStream.SelectedIndex
        text = ComboBoxFrameRateSubStream.Text
        ' The sub-stream rate is calculated and shown even when unticked; it is excluded only from
        ' the storage sum below.
        value = _bitRateCalculator.GetBitRateKbpsSubStream(text, index)
        BitRateKbpsSubStream = value
        ' IIf evaluates both branches and returns Object, which is converted to Integer here.
        StoragePerDayGb = GetStoragePerDayGb(BitRateKbpsMain, IIf(IncludeSubStream, BitRateKbpsSubStream, 0))
        ' Raised on every call, including those triggered by setters in ClearResults and
        ' CopyValuesFrom.
        FireParametersChanged()
    End Sub

    Public Sub ButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
        ClearResults()
    End Sub

    Public Sub NumericUpDownBitRateMain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownBitRateMain.ValueChanged
        ' Runs after manual edits and after UpdateEstimates assigns a new rate, so the warning
        ' tracks whatever value is shown.
        If Me.BitRateKbpsMain > BitRateMbpsMainMax * 1000 Then
            ErrorProvider.SetError(NumericUpDownBitRateMain, "Exceeds recorder's limits")
        Else
            ErrorProvider.SetError(NumericUpDownBitRateMain, "")
        End If
        Dim mainStream As Integer = Me.BitRateKbpsMain
        Dim subStream As Integer = IIf(Me.IncludeSubStream, Me.BitRateKbpsSubStream, 0)
        ' Updates storage only; no ParametersChanged is raised for a hand-typed bit rate.
        Me.StoragePerDayGb = GetStoragePerDayGb(mainStream, subStream)
    End Sub

    Public Function GetStoragePerDayGb(ByVal mainBitRateKbps As Integer, ByVal subStreamBitRateKbps As Integer) As Double
        ' Storing the sum as Long makes the multiplication by 86400 below Long arithmetic.
        Dim totalBitRate As Long = mainBitRateKbps + subStreamBitRateKbps
        ' A zero total returns 0 without applying motion or overhead.
        If (totalBitRate = 0) Then
            Return 0
        End If
        'kbps -> kbits per day
        Dim result As Double = totalBitRate * 3600 * 24
        'Motion percentage
        result = result * Me.NumericUpDownMotion.Value / 100
        'bits -> bytes
        result = result / 8
        'Include overhead
        result = result * (1 + Me.RaidOverhead)
        'KBytes to GBytes
        result = result / 1024 / 1024
        ' Example: 4096 kbps, motion 50 and overhead 0.25 give 4096*86400 = 353,894,400 kbits,
        ' then 176,947,200 after motion, 22,118,400 KB, 27,648,000 with overhead, and about 26.367
        ' GB.
        Return result
    End Function

    Public Sub ClearResults()
        ' Reassigning the current channel restores the default label and camera name.
        Me.ChannelNumber = Me.ChannelNumber
        ' Clearing selections fires the change handlers, so estimates rerun with index -1 passed
        ' to the calculator.
        Me.ComboBoxResolutionMain.SelectedIndex = -1
        Me.ComboBoxFrameRateMain.SelectedIndex = -1
        Me.BitRateKbpsMain = 0
        ' Unchecking fires CheckedChanged, which hides the sub-stream controls and recomputes.
        Me.CheckBoxSubStream.Checked = False
        Me.ComboBoxResolutionSubStream.SelectedIndex = -1
        Me.ComboBoxFrameRateSubStream.SelectedIndex = -1
        Me.BitRateKbpsSubStream = 0
        ' 100 means recording all day in GetStoragePerDayGb's percentage step.
        Me.NumericUpDownMotion.Value = 100
        ' Recomputes only if the overhead was not already 0.
        Me.RaidOverhead = 0
    End Sub

    ''' <summary>
    ''' Copies only the selection controls; the camera name, motion, overhead and any hand-edited
    ''' bit rate stay as they are. Each assignment may fire handlers, and the closing
    ''' UpdateEstimates gives one final consistent pass.
    ''' </summary>
    Public Sub CopyValuesFrom(ByVal strip As CameraParameters)
        Me.ResolutionMainIndex = strip.ResolutionMainIndex
        Me.FrameRateMain = strip.FrameRateMain
        Me.IncludeSubStream = strip.IncludeSubStream
        Me.ResolutionSubStreamIndex = strip.ResolutionSubStreamIndex
        Me.FrameRateSubStreamIndex = strip.FrameRateSubStreamIndex
        UpdateEstimates()
    End Sub

    ''' <summary>
    ''' The event carries no arguments, so subscribers re-read this control's properties.
    ''' </summary>
    Public Delegate Sub UniveralHandler()
    Public Event ParametersChanged As UniveralHandler
    Public Sub FireParametersChanged()
        RaiseEvent ParametersChanged()
    End Sub

    Public Property SubBitRateVisible() As Boolean
        Get
            Return CheckBoxSubStream.Visible
        End Get
        Set(ByVal value As Boolean)
            CheckBoxSubStream.Visible = value
            ' Reapplies the sub-stream visibility rule and recomputes after the checkbox is shown
            ' or hidden.
            Me.SubBitRateControlsVisible = value
        End Set
    End Property

    Public WriteOnly Property SubBitRateControlsVisible() As Boolean
        Set(ByVal value As Boolean)
            ' Visibility follows the checkbox state, not the assigned value, and design mode keeps
            ' the controls visible in the designer.
            ComboBoxResolutionSubStream.Visible = CheckBoxSubStream.Checked Or Me.DesignMode
            ComboBoxFrameRateSubStream.Visible = CheckBoxSubStream.Checked Or Me.DesignMode
            LabelBitRateSubStream.Visible = CheckBoxSubStream.Checked Or Me.DesignMode
            UpdateEstimates()
        End Set
    End Property
End Class
