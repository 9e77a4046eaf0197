''' <summary>
''' The kind of recorder a camera channel is planned for.
''' </summary>
Public Enum RecorderType
    DVR
    NVR
End Enum
