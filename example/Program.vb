''' <summary>
''' Hosts one CameraParameters strip in a window, set going as a host form does.
''' </summary>
Module Program
    <STAThread()>
    Sub Main()
        Dim strip As New CameraParameters
        strip.ChannelNumber = 1
        strip.RecorderType = RecorderType.NVR
        ' An 8 Mbps recorder: the highest main-stream rates are flagged.
        strip.BitRateMbpsMainMax = 8
        strip.SubBitRateVisible = True

        Dim form As New Form
        form.Text = "PrireNex"
        form.ClientSize = strip.Size
        form.Controls.Add(strip)
        Application.Run(form)
    End Sub
End Module
