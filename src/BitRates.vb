''' <summary>
''' Maps a frame-rate label and a resolution index to a bit rate in kbps, with one table for a main
''' stream and one for a sub stream. The constructor fills two dictionaries keyed by frame-rate
''' strings, and each entry holds a list of rates indexed by resolution position. The two Get
''' functions only read these tables, which are filled once in New and not changed afterward. Any
''' lookup that misses returns 0: an empty label, an unknown key, or a negative or too-large index.
''' Because every stored rate is positive, 0 means "no rate".
''' </summary>
Public Class BitRates
    ''' <summary>
    ''' Each list holds 20 rates, one for each resolution in the order given in the constructor's
    ''' comment, so index 0 is the first resolution listed.
    ''' </summary>
    Private BitRatesByFrameRateMain As Dictionary(Of String, List(Of Integer)) = New Dictionary(Of String, List(Of Integer))

    ''' <summary>
    ''' Each sub-stream list holds only two rates, so only indexes 0 and 1 can give a nonzero
    ''' result.
    ''' </summary>
    Private BitRatesByFrameRateSubStream As Dictionary(Of String, List(Of Integer)) = New Dictionary(Of String, List(Of Integer))

    ''' <summary>
    ''' Keys are matched exactly and case-sensitively by the default string comparer, so "25/30"
    ''' must be passed whole, and "25" or "30" alone returns 0. For example, ("25/30", 1) reads the
    ''' second entry of that list and returns 13000.
    ''' </summary>
    Public Function GetBitRateKbpsMain(ByVal FrameRate As String,
                                       ByVal Resolution As Integer) As Integer
        ' Null and empty labels are rejected before the dictionary is touched, since a Nothing key
        ' would make ContainsKey throw.
        If Not String.IsNullOrEmpty(FrameRate) Then
            ' A negative index falls through to the final 0 instead of throwing from the list
            ' indexer.
            If Resolution >= 0 Then
                ' Labels with no row, such as "11", "14" or "30", end here and give 0.
                If BitRatesByFrameRateMain.ContainsKey(FrameRate) Then
                    Dim ResList As List(Of Integer) = BitRatesByFrameRateMain(FrameRate)
                    ' A too-large index returns 0 instead of raising ArgumentOutOfRangeException
                    ' from the list indexer.
                    If Resolution < ResList.Count Then
                        Return ResList(Resolution)
                    End If
                End If
            End If
        End If
        ' Every failed check reaches this line, so callers cannot tell which check failed, only
        ' that no rate exists.
        Return 0
    End Function

    ''' <summary>
    ''' Works like GetBitRateKbpsMain but reads the two-entry sub-stream lists. For example, ("10",
    ''' 0) returns 768, while ("10", 2) fails the Count check and returns 0.
    ''' </summary>
    Public Function GetBitRateKbpsSubStream(ByVal FrameRate As String,
                                            ByVal Resolution As Integer) As Integer
        If Not String.IsNullOrEmpty(FrameRate) Then
            If Resolution >= 0 Then
                If BitRatesByFrameRateSubStream.ContainsKey(FrameRate) Then
                    Dim ResList As List(Of Integer) = BitRatesByFrameRateSubStream(FrameRate)
                    If Resolution < ResList.Count Then
                        Return ResList(Resolution)
                    End If
                End If
            End If
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Dictionary.Add throws ArgumentException on a repeated key, so each label may be added only
    ''' once per table; to change a rate, edit the existing line. Keep main-stream lists at exactly
    ''' 20 entries so that each index still lines up with the resolution order listed below.
    ''' </summary>
    Public Sub New()
#Region " Main Stream "

        ' Raw bit rates for main stream
        ' 3840x2160 1920x1080 1280x1024 1280x720 1024x768 704x576 704x480
        ' 720x576 720x480 640x480 704x288 704x240 640x288 640x240 640x208
        ' 384x288 384x240 352x288 352x240 320x240 (not valid)

        BitRatesByFrameRateMain.Add("1", New List(Of Integer) From {2048, 1536, 1024, 1024, 640, 512, 512, 512, 512,
                                                                    512, 512, 160, 160, 160, 96, 96, 96, 64, 64, 32})

        BitRatesByFrameRateMain.Add("2", New List(Of Integer) From {3072, 3072, 1792, 1792, 1024, 1024, 896, 896, 768, 768,
                                                                    512, 256, 320, 320, 160, 160, 160, 96, 64, 48})

        BitRatesByFrameRateMain.Add("3", New List(Of Integer) From {5120, 4096, 2048, 2048, 1536, 1024, 1280, 1280, 1280, 1280,
                                                                    1024, 448, 512, 512, 256, 256, 256, 160, 128, 64})

        ' "3.5" repeats the values of "3" and "4". Keys are plain strings, so a fractional label
        ' never falls back to a neighboring row and needs its own entry.
        BitRatesByFrameRateMain.Add("3.5", New List(Of Integer) From {5120, 4096, 2048, 2048, 1536, 1024, 1280, 1280, 1280, 1280,
                                                                      1024, 448, 512, 512, 256, 256, 256, 160, 128, 64})

        BitRatesByFrameRateMain.Add("4", New List(Of Integer) From {5120, 4096, 2048, 2048, 1536, 1024, 1280, 1280, 1280, 1280,
                                                                    1024, 448, 512, 512, 256, 256, 256, 160, 128, 64})

        BitRatesByFrameRateMain.Add("5", New List(Of Integer) From {5120, 4096, 2048, 2048, 1536, 1024, 1280, 1280, 1280, 1280,
                                                                    1024, 512, 512, 512, 256, 256, 256, 160, 128, 80})

        BitRatesByFrameRateMain.Add("6", New List(Of Integer) From {7168, 5120, 3072, 3072, 1792, 1024, 1536, 1536, 1536, 1536,
                                                                    1024, 512, 640, 640, 320, 320, 320, 160, 128, 80})

        BitRatesByFrameRateMain.Add("7", New List(Of Integer) From {8192, 5120, 3072, 3072, 2048, 2048, 1792, 1792, 1536, 1536,
                                                                    1024, 640, 640, 640, 320, 320, 320, 192, 256, 80})

        BitRatesByFrameRateMain.Add("7.5", New List(Of Integer) From {8192, 5120, 3072, 3072, 2048, 2048, 1792, 1792, 1536, 1536,
                                                                      1024, 640, 640, 640, 320, 320, 320, 192, 256, 80})

        BitRatesByFrameRateMain.Add("8", New List(Of Integer) From {8192, 5120, 3072, 3072, 2048, 2048, 1792, 1792, 1536, 1536,
                                                                    1024, 640, 640, 640, 320, 320, 320, 192, 256, 80})

        ' From here on the first entry passes 10000 kbps, and it tops out at 16384 from "20"
        ' upward.
        BitRatesByFrameRateMain.Add("9", New List(Of Integer) From {10240, 6144, 4096, 4096, 2048, 2048, 2048, 2048, 1536, 1536,
                                                                    1024, 640, 768, 768, 384, 384, 384, 256, 256, 96})

        BitRatesByFrameRateMain.Add("10", New List(Of Integer) From {10240, 6144, 4096, 4096, 2048, 2048, 2048, 2048, 1536, 1536,
                                                                     1024, 640, 768, 768, 384, 384, 384, 256, 256, 96})

        BitRatesByFrameRateMain.Add("12", New List(Of Integer) From {11264, 7168, 4096, 4096, 2048, 2048, 2048, 2048, 1792, 1792,
                                                                     1024, 768, 896, 896, 448, 448, 448, 320, 512, 96})

        BitRatesByFrameRateMain.Add("13", New List(Of Integer) From {13312, 7168, 4096, 4096, 3072, 2048, 2048, 2048, 1792, 1792,
                                                                     2048, 896, 1024, 1024, 512, 512, 512, 320, 512, 128})

        BitRatesByFrameRateMain.Add("15", New List(Of Integer) From {13312, 7168, 4096, 4096, 3072, 2048, 2048, 2048, 1792, 1792,
                                                                     2048, 896, 1024, 1024, 512, 512, 512, 320, 512, 128})

        BitRatesByFrameRateMain.Add("16", New List(Of Integer) From {15360, 8192, 5120, 5120, 3072, 3072, 3072, 3072, 2048, 2048,
                                                                     2048, 1280, 1280, 1280, 640, 640, 640, 512, 512, 128})

        BitRatesByFrameRateMain.Add("18", New List(Of Integer) From {15360, 8192, 5120, 5120, 3072, 3072, 3072, 3072, 2048, 2048,
                                                                     2048, 1280, 1280, 1280, 640, 640, 640, 512, 512, 128})

        BitRatesByFrameRateMain.Add("20", New List(Of Integer) From {16384, 8192, 5120, 5120, 3072, 3072, 3072, 3072, 2048, 2048,
                                                                     2048, 1280, 1280, 1280, 640, 640, 640, 512, 512, 128})

        BitRatesByFrameRateMain.Add("22", New List(Of Integer) From {16384, 9216, 6144, 6144, 4096, 4096, 3072, 3072, 3072, 3072,
                                                                     3072, 1280, 1536, 1536, 768, 768, 768, 512, 512, 160})

        ' "23", "24" and "25/30" hold identical lists, so callers get the same rates whichever of
        ' these three labels they pass.
        BitRatesByFrameRateMain.Add("23", New List(Of Integer) From {16384, 13000, 9000, 8000, 7000, 7000, 6000, 6000, 6000, 6000,
                                                                     6000, 1536, 2048, 2048, 1024, 1024, 1024, 768, 768, 224})

        BitRatesByFrameRateMain.Add("24", New List(Of Integer) From {16384, 13000, 9000, 8000, 7000, 7000, 6000, 6000, 6000, 6000,
                                                                     6000, 1536, 2048, 2048, 1024, 1024, 1024, 768, 768, 224})

        ' This label contains a slash, so callers must pass this exact text to get the last and
        ' highest main-stream row.
        BitRatesByFrameRateMain.Add("25/30", New List(Of Integer) From {16384, 13000, 9000, 8000, 7000, 7000, 6000, 6000, 6000,
                                                                        6000, 6000, 1536, 2048, 2048, 1024, 1024, 1024, 768, 768, 224})

#End Region

#Region " Sub Stream "

        ' Raw bit rates for sub stream

        BitRatesByFrameRateSubStream.Add("1", New List(Of Integer) From {160, 64})

        ' In every sub-stream row, index 0 holds the larger of the two rates; here, 320 against
        ' 96.
        BitRatesByFrameRateSubStream.Add("2", New List(Of Integer) From {320, 96})

        BitRatesByFrameRateSubStream.Add("3", New List(Of Integer) From {512, 160})

        BitRatesByFrameRateSubStream.Add("3.5", New List(Of Integer) From {512, 160})

        BitRatesByFrameRateSubStream.Add("4", New List(Of Integer) From {512, 160})

        BitRatesByFrameRateSubStream.Add("5", New List(Of Integer) From {512, 160})

        BitRatesByFrameRateSubStream.Add("6", New List(Of Integer) From {640, 160})

        BitRatesByFrameRateSubStream.Add("7", New List(Of Integer) From {640, 192})

        BitRatesByFrameRateSubStream.Add("7.5", New List(Of Integer) From {640, 192})

        BitRatesByFrameRateSubStream.Add("8", New List(Of Integer) From {640, 192})

        BitRatesByFrameRateSubStream.Add("9", New List(Of Integer) From {768, 256})

        BitRatesByFrameRateSubStream.Add("10", New List(Of Integer) From {768, 256})

        ' Rows "12" and "13" differ only in index 0 (896 against 1024), while index 1 stays at
        ' 320.
        BitRatesByFrameRateSubStream.Add("12", New List(Of Integer) From {896, 320})

        BitRatesByFrameRateSubStream.Add("13", New List(Of Integer) From {1024, 320})

        BitRatesByFrameRateSubStream.Add("15", New List(Of Integer) From {1024, 320})

        BitRatesByFrameRateSubStream.Add("16", New List(Of Integer) From {1280, 512})

        BitRatesByFrameRateSubStream.Add("18", New List(Of Integer) From {1280, 512})

        BitRatesByFrameRateSubStream.Add("20", New List(Of Integer) From {1280, 512})

        BitRatesByFrameRateSubStream.Add("22", New List(Of Integer) From {1536, 512})

        BitRatesByFrameRateSubStream.Add("23", New List(Of Integer) From {2048, 768})

        BitRatesByFrameRateSubStream.Add("24", New List(Of Integer) From {2048, 768})

        ' The sub-stream keys match the main-stream keys one for one, so any label that finds a
        ' main rate also finds a sub-stream rate.
        BitRatesByFrameRateSubStream.Add("25/30", New List(Of Integer) From {2048, 768})

#End Region

    End Sub

End Class
