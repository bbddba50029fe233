'-------------------------------------------------
' Stand-in for the GPS toolkit's satellite record: a small working replacement written from Form1's
' calls, not the real library.
'-------------------------------------------------
Public Class GpsSatelliteInfo
    Public Id As Integer
    Public Elevation As Integer
    Public Azimuth As Integer
    Public SignalNoiseRatio As Integer
    ' True (-1 as a COM boolean) when the satellite is used for the fix.
    Public UsedForFix As Boolean
End Class
