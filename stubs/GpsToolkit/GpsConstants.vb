'-------------------------------------------------
' Stand-in for the GPS toolkit's unit and format codes: a small working replacement written from
' Form1's calls, not the real library. The values are this replacement's own.
'-------------------------------------------------
Public Class GpsConstants
    Public ReadOnly GPS_ALTITUDE_FEET As Integer = 1
    Public ReadOnly GPS_SPEED_KNOTS As Integer = 1
    Public ReadOnly GPS_LATLONFORMAT_DM As Integer = 1
End Class

' The creatable name of the constants object.
Public Class GpsConstantsClass
    Inherits GpsConstants
End Class
