''' <summary>
''' Exercises the CameraParameters strip through its public properties and child controls, asserting
''' on the rates, storage figures, labels, visibility and error text it shows. Under xUnit each test
''' gets a new instance, so the constructor builds a fresh strip in a shown form at channel 3 with a
''' 20 Mbps main limit and the sub-stream checkbox visible. SelectMain and SelectSubStream pick a
''' resolution index and a frame rate by its combo-box text, and the strip then recomputes its
''' results. Gb gives the expected GB per day with the same three-decimal rounding, so equality
''' checks hold exactly. Dispose releases the form after each test.
''' </summary>
Public Class CameraParametersTests
    Implements IDisposable

    Private ReadOnly _form As New Form
    Private ReadOnly _strip As New CameraParameters

    Public Sub New()
        _form.Controls.Add(_strip)
        ' Showing the form matters because a WinForms control's Visible reads False while its
        ' parent is hidden, which would break the visibility assertions.
        _form.Show()
        _strip.ChannelNumber = 3
        ' 20 Mbps keeps ordinary table rates unflagged; only the typed 21000 kbps goes over it.
        _strip.BitRateMbpsMainMax = 20
        _strip.SubBitRateVisible = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _form.Dispose()
    End Sub

    ' kbps -> GB per day at full motion and no overhead, as the strip shows it.
    Private Shared Function Gb(ByVal kbps As Integer) As Double
        ' Example: 7168 kbps gives 7168*86400/8 = 77,414,400 KB, and dividing by 1024 twice gives
        ' 73.828125, shown as 73.828.
        Return Math.Round(kbps * 86400.0 / 8 / 1024 / 1024, 3)
    End Function

    Private Sub SelectMain(ByVal resolution As Integer, ByVal frameRate As String)
        _strip.ResolutionMainIndex = resolution
        ' IndexOf returns -1 for text not in the list, which clears the selection rather than
        ' failing here.
        _strip.FrameRateMain = _strip.ComboBoxFrameRateMain.Items.IndexOf(frameRate)
    End Sub

    Private Sub SelectSubStream(ByVal resolution As Integer, ByVal frameRate As String)
        _strip.ResolutionSubStreamIndex = resolution
        _strip.FrameRateSubStreamIndex = _strip.ComboBoxFrameRateSubStream.Items.IndexOf(frameRate)
    End Sub

    <Fact>
    Public Sub BitRateTablesLookUpListedKeysAndReturnZeroOtherwise()
        Dim rates As New BitRates
        ' The key is frame-rate text and the second argument a resolution index: main indexes run
        ' 0 to 19 and sub-stream indexes 0 to 1, as the zero results below show.
        Assert.Equal(7168, rates.GetBitRateKbpsMain("15", 1))
        Assert.Equal(32, rates.GetBitRateKbpsMain("1", 19))
        Assert.Equal(640, rates.GetBitRateKbpsSubStream("6", 0))
        ' An unlisted key, an empty string and Nothing all give 0 instead of throwing.
        For Each key As String In New String() {"25", "", Nothing}
            Assert.Equal(0, rates.GetBitRateKbpsMain(key, 0))
            Assert.Equal(0, rates.GetBitRateKbpsSubStream(key, 0))
        Next
        Assert.Equal(0, rates.GetBitRateKbpsMain("15", -1))
        Assert.Equal(0, rates.GetBitRateKbpsMain("15", 20))
        Assert.Equal(0, rates.GetBitRateKbpsSubStream("6", -1))
        Assert.Equal(0, rates.GetBitRateKbpsSubStream("6", 2))
    End Sub

    <Fact>
    Public Sub ChoosingResolutionAndFrameRateSetsRateAndStorage()
        SelectMain(1, "15")
        Assert.Equal(7168, _strip.BitRateKbpsMain)
        Assert.Equal(Gb(7168), _strip.StoragePerDayGb)
        Assert.Equal(String.Format("{0:0.000}", Gb(7168)), _strip.LabelStoragePerDay.Text)
    End Sub

    <Fact>
    Public Sub RateAboveRecorderLimitIsFlaggedUntilRerunWithinIt()
        ' At 8 Mbps, resolution 0 at "25/30" is expected to exceed the limit.
        _strip.BitRateMbpsMainMax = 8
        SelectMain(0, "25/30")
        Assert.Equal("Exceeds recorder's limits", _strip.ErrorProvider.GetError(_strip.NumericUpDownBitRateMain))
        ' A rerun at the same rate keeps the flag.
        _strip.Motion = 90
        Assert.Equal("Exceeds recorder's limits", _strip.ErrorProvider.GetError(_strip.NumericUpDownBitRateMain))
        ' A lower frame rate brings the rate back within the limit and clears the error to an
        ' empty string.
        SelectMain(0, "1")
        Assert.Equal("", _strip.ErrorProvider.GetError(_strip.NumericUpDownBitRateMain))
    End Sub

    <Fact>
    Public Sub SubStreamCountsOnlyWhileTicked()
        SelectMain(1, "15")
        SelectSubStream(0, "6")
        ' A sub-stream picked while the box is unticked stays hidden and adds nothing to the
        ' total.
        Assert.False(_strip.ComboBoxResolutionSubStream.Visible)
        Assert.Equal(7168, _strip.BitRateKbps)
        Assert.Equal(Gb(7168), _strip.StoragePerDayGb)

        _strip.CheckBoxSubStream.Checked = True
        Assert.True(_strip.ComboBoxResolutionSubStream.Visible)
        Assert.True(_strip.ComboBoxFrameRateSubStream.Visible)
        Assert.True(_strip.LabelBitRateSubStream.Visible)
        Assert.Equal(640, _strip.BitRateKbpsSubStream)
        Assert.Equal(7168 + 640, _strip.BitRateKbps)
        Assert.Equal(Gb(7168 + 640), _strip.StoragePerDayGb)

        ' Clearing IncludeSubStream undoes the tick: the sub label hides and the total drops back
        ' to the main rate.
        _strip.IncludeSubStream = False
        Assert.False(_strip.LabelBitRateSubStream.Visible)
        Assert.Equal(7168, _strip.BitRateKbps)
        Assert.Equal(Gb(7168), _strip.StoragePerDayGb)
    End Sub

    <Fact>
    Public Sub MotionAndRaidOverheadScaleStorage()
        SelectMain(1, "15")
        _strip.Motion = 50
        _strip.RaidOverhead = 0.25
        ' Example: 73.828125 * 0.5 * 1.25 = 46.142578, rounded to 46.143. Zero arguments give
        ' zero.
        Assert.Equal(Math.Round(7168 * 86400.0 / 8 * 0.5 * 1.25 / 1024 / 1024, 3), _strip.StoragePerDayGb)
        Assert.Equal(0, _strip.GetStoragePerDayGb(0, 0))
    End Sub

    <Fact>
    Public Sub TypedMainBitRateRecomputesStorageAndLimitFlag()
        SelectMain(1, "15")
        ' A typed rate replaces the table rate: 1000 kbps gives 10.300 GB.
        _strip.NumericUpDownBitRateMain.Value = 1000
        Assert.Equal(Gb(1000), _strip.StoragePerDayGb)
        _strip.NumericUpDownBitRateMain.Value = 21000
        Assert.Equal("Exceeds recorder's limits", _strip.ErrorProvider.GetError(_strip.NumericUpDownBitRateMain))
        _strip.NumericUpDownBitRateMain.Value = 5000
        Assert.Equal("", _strip.ErrorProvider.GetError(_strip.NumericUpDownBitRateMain))
    End Sub

    <Fact>
    Public Sub ClearButtonResetsTheStrip()
        SelectMain(1, "15")
        _strip.IncludeSubStream = True
        SelectSubStream(0, "6")
        _strip.Motion = 50
        _strip.RaidOverhead = 0.2
        _strip.TextBoxCameraName.Text = "Gate"

        ' PerformClick raises Click as a user would, resetting selections to -1, motion to 100 and
        ' the name to the channel default.
        _strip.ButtonClear.PerformClick()

        Assert.Equal(-1, _strip.ResolutionMainIndex)
        Assert.Equal(-1, _strip.FrameRateMain)
        Assert.False(_strip.IncludeSubStream)
        Assert.Equal(-1, _strip.ResolutionSubStreamIndex)
        Assert.Equal(-1, _strip.FrameRateSubStreamIndex)
        Assert.Equal(0, _strip.BitRateKbpsMain)
        Assert.Equal(0, _strip.BitRateKbpsSubStream)
        Assert.Equal(100, _strip.Motion)
        Assert.Equal(0, _strip.RaidOverhead)
        Assert.Equal(0, _strip.StoragePerDayGb)
        Assert.Equal("Camera 3", _strip.CameraName)
    End Sub

    <Fact>
    Public Sub ChannelNumberNamesTheStrip()
        _strip.ChannelNumber = 7
        Assert.Equal("Channel 7", _strip.LabelChannelNumber.Text)
        Assert.Equal("Camera 7", _strip.CameraName)
    End Sub

    <Fact>
    Public Sub CopyValuesFromTakesSelectionsAndRecomputes()
        SelectMain(1, "15")
        _strip.IncludeSubStream = True
        SelectSubStream(1, "6")
        Using copy As New CameraParameters
            _form.Controls.Add(copy)
            ' The copy recomputes from copied selections: sub resolution 1 at "6" adds 160 kbps.
            copy.CopyValuesFrom(_strip)
            Assert.Equal("15", copy.FrameRateMainText)
            Assert.Equal(7168, copy.BitRateKbpsMain)
            Assert.Equal(7168 + 160, copy.BitRateKbps)
        End Using
    End Sub

    <Fact>
    Public Sub EstimatesRaiseParametersChanged()
        Dim raised As Integer = 0
        AddHandler _strip.ParametersChanged, Sub() raised += 1
        _strip.Motion = 80
        Assert.Equal(1, raised)
        ' Setting overhead to its current value of 0 must not raise the event again.
        _strip.RaidOverhead = 0
        Assert.Equal(1, raised)
    End Sub

    <Fact>
    Public Sub HiddenSubBitRateHidesTheCheckbox()
        Assert.True(_strip.CheckBoxSubStream.Visible)
        _strip.SubBitRateVisible = False
        Assert.False(_strip.CheckBoxSubStream.Visible)
        Assert.False(_strip.SubBitRateVisible)
    End Sub
End Class
