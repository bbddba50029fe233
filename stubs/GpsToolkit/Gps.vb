'-------------------------------------------------
' Stand-in for the GPS toolkit's GPS object: a small working replacement written from Form1's calls,
' not the real library. It reads NMEA 0183 sentences from a port and keeps what they last said.
'
' A port is read as a plain stream from the path that the environment variable GPSTOOLKIT_COM1 ..
' GPSTOOLKIT_COM16 (or GPSTOOLKIT_USB for port 0) names; unset, the bare port name is tried. The baud
' rate is kept, not applied.
'
' LastError codes:
'   0   Success
'   1   The port (or the log file) could not be opened
'   2   No valid data came from the port within DeviceTimeout
'   3   No (more) satellites
'-------------------------------------------------
Imports System.IO
Imports System.Threading

Public Class Gps
    Public DeviceSerialPort As Integer
    Public DeviceBaudrate As Integer
    Public EnableChecksum As Boolean
    Public DeviceTimeout As Integer
    Public LogGpsData As Boolean
    Public LogFile As String
    Public UnitsAltitude As Integer
    Public UnitsSpeed As Integer
    Public LatLonStringFormat As Integer

    Public LastError As Integer
    Public LastErrorDescription As String

    Private ReadOnly lock As New Object
    Private port As Stream
    Private log As StreamWriter
    Private sentences As Integer
    Private latitude As String = ""
    Private longitude As String = ""
    Private altitudeMetres As Double
    Private speed As Double
    Private course As Double
    Private time As String = ""
    Private satellites As Integer
    Private quality As Integer
    Private usedForFix As New List(Of Integer)
    Private inView As New List(Of GpsSatelliteInfo)
    Private gsvPending As New List(Of GpsSatelliteInfo)
    Private walk As List(Of GpsSatelliteInfo)
    Private walkIndex As Integer

    Public Sub Open()
        Dim name As String = If(DeviceSerialPort = 0, "USB", "COM" & DeviceSerialPort)
        Try
            If LogGpsData Then log = New StreamWriter(LogFile, True) With {.AutoFlush = True}
            port = New FileStream(If(Environment.GetEnvironmentVariable("GPSTOOLKIT_" & name), name), FileMode.Open, FileAccess.Read)
        Catch ex As Exception
            Close()
            SetResult(1, "Unable to open " & name & ": " & ex.Message)
            Return
        End Try

        sentences = 0
        Dim stream As Stream = port
        Dim reader As New Thread(Sub() ReadPort(stream)) With {.IsBackground = True}
        reader.Start()
        Dim deadline As Date = Now.AddMilliseconds(DeviceTimeout)
        Do While sentences = 0 AndAlso reader.IsAlive AndAlso Now < deadline
            Thread.Sleep(20)
        Loop
        If sentences = 0 Then
            Close()
            SetResult(2, "No valid data from " & name & " within " & DeviceTimeout & " ms")
        Else
            SetResult(0, "GPS device opened on " & name)
        End If
    End Sub

    Public Sub Close()
        ' The reader closes the port itself: a stream closed under a blocked read breaks Mono's FileStream.
        SyncLock lock
            If log IsNot Nothing Then log.Close()
            port = Nothing
            log = Nothing
        End SyncLock
        SetResult(0, "GPS device closed")
    End Sub

    Private Sub SetResult(ByVal code As Integer, ByVal description As String)
        LastError = code
        LastErrorDescription = description
    End Sub

    Private Sub ReadPort(ByVal stream As Stream)
        Try
            Dim reader As New StreamReader(stream, Text.Encoding.ASCII)
            Dim line As String = reader.ReadLine()
            Do While line IsNot Nothing
                SyncLock lock
                    If stream IsNot port Then Return
                    If log IsNot Nothing Then log.WriteLine(line)
                    If Accept(line) Then sentences += 1
                End SyncLock
                line = reader.ReadLine()
            Loop
        Catch ex As IOException
            ' The device went away.
        Finally
            stream.Close()
        End Try
    End Sub

    '-------------------------------------------------
    ' Checks one sentence and takes its data; False when it is not one that is used.
    '-------------------------------------------------
    Private Function Accept(ByVal line As String) As Boolean
        Dim star As Integer = line.IndexOf("*"c)
        If Not line.StartsWith("$") Then Return False
        If EnableChecksum AndAlso DeviceSerialPort <> 0 Then
            If star < 0 OrElse line.Length < star + 3 Then Return False
            Dim sum As Integer = 0
            For Each c As Char In line.Substring(1, star - 1)
                sum = sum Xor AscW(c)
            Next
            If Not String.Equals(sum.ToString("X2"), line.Substring(star + 1, 2), StringComparison.OrdinalIgnoreCase) Then Return False
        End If
        Dim f() As String = If(star < 0, line, line.Substring(0, star)).Split(","c)
        If f(0).Length <> 6 Then Return False

        Select Case f(0).Substring(3)
            Case "GGA"
                If f.Length < 10 Then Return False
                time = If(f(1).Length >= 6, f(1).Substring(0, 2) & ":" & f(1).Substring(2, 2) & ":" & f(1).Substring(4, 2), "")
                latitude = Position(f(2), f(3))
                longitude = Position(f(4), f(5))
                quality = Val(f(6))
                satellites = Val(f(7))
                altitudeMetres = Val(f(9))
            Case "RMC"
                If f.Length < 9 Then Return False
                speed = Val(f(7))
                course = Val(f(8))
            Case "GSA"
                If f.Length < 15 Then Return False
                usedForFix = New List(Of Integer)
                For i As Integer = 3 To 14
                    If f(i) <> "" Then usedForFix.Add(Val(f(i)))
                Next
            Case "GSV"
                If f.Length < 4 Then Return False
                If Val(f(2)) = 1 Then gsvPending = New List(Of GpsSatelliteInfo)
                For i As Integer = 4 To f.Length - 4 Step 4
                    gsvPending.Add(New GpsSatelliteInfo With {.Id = Val(f(i)), .Elevation = Val(f(i + 1)), .Azimuth = Val(f(i + 2)), .SignalNoiseRatio = Val(f(i + 3))})
                Next
                If Val(f(2)) = Val(f(1)) Then inView = gsvPending
            Case Else
                Return False
        End Select
        Return True
    End Function

    '-------------------------------------------------
    ' NMEA (d)ddmm.mmmm and hemisphere to degrees and decimal minutes, e.g. N 52° 22.3087'
    '-------------------------------------------------
    Private Function Position(ByVal value As String, ByVal hemisphere As String) As String
        If value = "" Then Return ""
        Dim degrees As Integer = Int(Val(value) / 100)
        Return hemisphere & " " & degrees & "° " & Format(Val(value) - degrees * 100, "0.0000") & "'"
    End Function

    Public ReadOnly Property gpsLatitudeString() As String
        Get
            SyncLock lock
                Return latitude
            End SyncLock
        End Get
    End Property

    Public ReadOnly Property gpsLongitudeString() As String
        Get
            SyncLock lock
                Return longitude
            End SyncLock
        End Get
    End Property

    Public ReadOnly Property gpsAltitude() As Double
        Get
            SyncLock lock
                Return Math.Round(If(UnitsAltitude = New GpsConstants().GPS_ALTITUDE_FEET, altitudeMetres / 0.3048, altitudeMetres), 1)
            End SyncLock
        End Get
    End Property

    Public ReadOnly Property gpsSpeed() As Double
        Get
            SyncLock lock
                Return speed
            End SyncLock
        End Get
    End Property

    Public ReadOnly Property gpsCourse() As Double
        Get
            SyncLock lock
                Return course
            End SyncLock
        End Get
    End Property

    Public ReadOnly Property gpsTimeString() As String
        Get
            SyncLock lock
                Return time
            End SyncLock
        End Get
    End Property

    Public ReadOnly Property gpsSatellites() As Integer
        Get
            SyncLock lock
                Return satellites
            End SyncLock
        End Get
    End Property

    Public ReadOnly Property gpsQuality() As Integer
        Get
            SyncLock lock
                Return quality
            End SyncLock
        End Get
    End Property

    '-------------------------------------------------
    ' Walk the satellites in view of the latest complete GSV set.
    '-------------------------------------------------
    Public Function GetFirstSatellite() As GpsSatelliteInfo
        SyncLock lock
            walk = inView
            For Each sat As GpsSatelliteInfo In walk
                sat.UsedForFix = usedForFix.Contains(sat.Id)
            Next
        End SyncLock
        walkIndex = 0
        Return GetNextSatellite()
    End Function

    Public Function GetNextSatellite() As GpsSatelliteInfo
        If walk Is Nothing OrElse walkIndex >= walk.Count Then
            SetResult(3, "No more satellites")
            Return Nothing
        End If
        walkIndex += 1
        SetResult(0, "Success")
        Return walk(walkIndex - 1)
    End Function
End Class

' The creatable name of the GPS object.
Public Class GpsClass
    Inherits Gps
End Class
