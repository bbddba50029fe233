' Drives Form1 as the program does, against the toolkit stand-in with COM1 pointed at an NMEA file.
Public Class Form1Tests
    Implements IDisposable

    ' One epoch: position, the satellites used for the fix (3, 7, 8, 11, 19), seven in view over two
    ' GSV messages, speed and course.
    Private Shared ReadOnly Epoch() As String = {
        "$GPGGA,123000.00,5222.3087,N,00453.7312,E,1,05,1.1,12.4,M,46.9,M,,*5B",
        "$GPGSA,A,3,03,07,08,11,19,,,,,,,,2.0,1.1,1.7*32",
        "$GPGSV,2,1,07,03,67,112,44,07,41,251,38,08,22,055,31,11,35,303,40*7A",
        "$GPGSV,2,2,07,16,12,178,,19,58,041,45,27,08,320,*49",
        "$GPRMC,123000.00,A,5222.3087,N,00453.7312,E,5.2,45.0,151226,,,A*65"}

    ''' <summary>
    ''' xUnit makes a fresh instance per test, so each test works in its own empty temporary folder,
    ''' which Dispose deletes with all written into it.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' Showing the form in the constructor raises its Load, which fills the lists these tests read.
    ''' </summary>
    Private ReadOnly form As New Form1

    Public Sub New()
        Directory.CreateDirectory(folder)
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Timer.Stop()
        form.Close()
        Directory.Delete(folder, True)
    End Sub

    ' Points COM1 at a file holding these lines and presses Start.
    Private Sub StartOn(ByVal ParamArray lines() As String)
        Dim port As String = Path.Combine(folder, "com1.nmea")
        File.WriteAllLines(port, lines)
        Environment.SetEnvironmentVariable("GPSTOOLKIT_COM1", port)
        form.ButtonStart.PerformClick()
    End Sub

    ' Lets the form's timer tick until the condition holds or the seconds pass.
    Private Function Pump(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 5) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > deadline
            ' DoEvents lets the form's timer ticks run on this thread; without it no tick fires
            ' while the test waits.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        ' Gives False on timeout instead of failing, so a test can also assert that something
        ' never happens.
        Return condition()
    End Function

    <Fact>
    Public Sub Load_FillsPortsBaudratesAndLogFile()
        Assert.StartsWith("GPS Demo", form.Text)
        Assert.Equal(17, form.ComboBoxPort.Items.Count)
        Assert.Equal("Garmin USB GPS", form.ComboBoxPort.Items(0))
        Assert.Equal("COM16", form.ComboBoxPort.Items(16))
        Assert.Equal("COM1", form.ComboBoxPort.Text)
        Assert.Equal({"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"}, form.ComboBoxBaudrate.Items.Cast(Of String)())
        Assert.Equal("4800", form.ComboBoxBaudrate.Text)
        Assert.Equal(Path.Combine(Path.GetTempPath(), "GpsLog.txt"), form.TextBoxLogfile.Text)
        Assert.True(form.ButtonStart.Enabled)
        Assert.False(form.ButtonStop.Enabled)
    End Sub

    <Fact>
    Public Sub PortChoice_UsbDisablesBaudrateAndCrc()
        form.ComboBoxPort.SelectedIndex = 0
        Assert.False(form.ComboBoxBaudrate.Enabled)
        Assert.False(form.CheckBoxCrc.Enabled)
        form.ComboBoxPort.SelectedIndex = 3
        Assert.True(form.ComboBoxBaudrate.Enabled)
        Assert.True(form.CheckBoxCrc.Enabled)
    End Sub

    <Fact>
    Public Sub Start_OpensReceiverAndLocksDeviceControls()
        StartOn(Epoch)
        ' The result box reads "code (description)", and 0 is success.
        Assert.StartsWith("0 (", form.TextBoxResult.Text)
        Assert.False(form.ButtonStart.Enabled)
        Assert.True(form.ButtonStop.Enabled)
        Assert.False(form.ComboBoxPort.Enabled)
        Assert.False(form.ComboBoxBaudrate.Enabled)
        Assert.False(form.CheckBoxCrc.Enabled)
        Assert.False(form.CheckBoxLogData.Enabled)
    End Sub

    <Fact>
    Public Sub Start_WithoutReceiverOrWithTextBaudrate_LocksNothing()
        Environment.SetEnvironmentVariable("GPSTOOLKIT_COM2", Nothing)
        form.ComboBoxPort.SelectedIndex = 2
        form.ButtonStart.PerformClick()
        Assert.False(form.TextBoxResult.Text.StartsWith("0 ("))
        Assert.Matches("^\d+ \(.+\)$", form.TextBoxResult.Text)
        Assert.True(form.ButtonStart.Enabled)
        Assert.False(form.ButtonStop.Enabled)

        form.ComboBoxBaudrate.Text = "fast"
        Assert.Throws(Of FormatException)(Sub() form.ButtonStart.PerformClick())
        Assert.True(form.ButtonStart.Enabled)
    End Sub

    <Fact>
    Public Sub Timer_ShowsLivePosition()
        StartOn(Epoch)
        ' RMC is the last line of the epoch, so once its speed shows, the GGA values before it are
        ' in too.
        Assert.True(Pump(Function() form.TextBoxSpeed.Text = "5.2 knots"))
        ' 5222.3087 gives Int(52.223087) = 52 degrees and 5222.3087 - 5200 = 22.3087 minutes;
        ' 00453.7312 gives 4 degrees and 53.7312 minutes.
        Assert.Equal("N 52° 22.3087'", form.TextBoxLatitude.Text)
        Assert.Equal("E 4° 53.7312'", form.TextBoxLongitude.Text)
        ' 12.4 m / 0.3048 = 40.68 feet, rounded to 40.7, so the form must have chosen feet.
        Assert.Equal("40.7 feet", form.TextBoxAltitude.Text)
        Assert.Equal("45 degrees", form.TextBoxCourse.Text)
        Assert.Equal("12:30:00", form.TextBoxTime.Text)
        Assert.Equal("5", form.TextBoxSats.Text)
        Assert.Equal("1", form.TextBoxFix.Text)
    End Sub

    <Fact>
    Public Sub Timer_ListsOnlySatellitesUsedForFix()
        StartOn(Epoch)
        Assert.True(Pump(Function() form.ListSats.Items.Count > 0))
        ' Of the seven in view, 16 and 27 are not in the GSA list and must be left out; the order
        ' is that of the GSV messages.
        Assert.Equal({"3", "7", "8", "11", "19"}, form.ListSats.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        Dim row As ListViewItem = form.ListSats.Items(4)
        Assert.Equal({"19", "58", "41", "45"}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))
    End Sub

    <Fact>
    Public Sub CrcChecking_IgnoresWrongAndMissingChecksums()
        form.CheckBoxCrc.Checked = True
        StartOn(Epoch(0),
                "$GPGGA,123001.00,5222.3148,N,00453.7391,E,1,05,1.1,12.7,M,46.9,M,,*00",
                "$GPGGA,123002.00,5222.3209,N,00453.7470,E,1,05,1.1,13.0,M,46.9,M,,")
        Assert.True(Pump(Function() form.TextBoxLatitude.Text <> ""))
        Assert.Equal("N 52° 22.3087'", form.TextBoxLatitude.Text)
    End Sub

    <Fact>
    Public Sub Stop_UnlocksControlsAndStopsUpdates()
        StartOn(Epoch)
        Assert.True(Pump(Function() form.TextBoxLatitude.Text <> ""))
        form.ButtonStop.PerformClick()
        Assert.True(form.ButtonStart.Enabled)
        Assert.False(form.ButtonStop.Enabled)
        Assert.True(form.ComboBoxPort.Enabled)
        form.TextBoxLatitude.Text = ""
        Assert.False(Pump(Function() form.TextBoxLatitude.Text <> "", 1.5))
    End Sub

    <Fact>
    Public Sub LogGpsData_WritesWhatWasReceived()
        form.CheckBoxLogData.Checked = True
        form.TextBoxLogfile.Text = Path.Combine(folder, "log.txt")
        StartOn(Epoch)
        ' Waiting on speed means the RMC line, and every line before it, has been read and logged.
        Assert.True(Pump(Function() form.TextBoxSpeed.Text <> ""))
        form.ButtonStop.PerformClick()
        ' Stop closes the log writer; each line is logged before it is checked, so the file holds
        ' the whole epoch in order.
        Assert.Equal(Epoch, File.ReadAllLines(form.TextBoxLogfile.Text))
    End Sub

    <Fact>
    Public Sub View_OpensExistingLogFileOnly()
        Dim bin As String = Path.Combine(folder, "bin")
        Dim opened As String = Path.Combine(folder, "opened")
        Directory.CreateDirectory(bin)
        ' A fake xdg-open, put first on PATH, appends its first argument to the opened file
        ' instead of launching a viewer.
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & opened & "'" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))

        form.TextBoxLogfile.Text = Path.Combine(folder, "missing.txt")
        form.ButtonView.PerformClick()
        ' The space in the name checks that the path reaches the opener as a single argument.
        form.TextBoxLogfile.Text = Path.Combine(folder, "log file.txt")
        File.WriteAllText(form.TextBoxLogfile.Text, "x")
        form.ButtonView.PerformClick()
        ' The script runs as its own process, so the test waits until its line, newline included,
        ' is written.
        Assert.True(Pump(Function() File.Exists(opened) AndAlso File.ReadAllText(opened).EndsWith(vbLf)))
        ' Exactly one line: the existing file was opened, the missing one never.
        Assert.Equal({form.TextBoxLogfile.Text}, File.ReadAllLines(opened))
    End Sub
End Class
