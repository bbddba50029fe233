Imports System.Timers
Imports System.IO
Imports GpsToolkit

Public Class Form1
#Region "Static Variable Declarations"
    '-----------------------------------------------
    '           Static variable declarations
    '-----------------------------------------------
    Private objGps As Gps
    Private objGpsConstants as GpsConstants
    ''' <summary>
    ''' This is True only between a successful Open and Stop. It gates the timer reads and the
    ''' enabled state of the controls.
    ''' </summary>
    Private bOpened as Boolean

#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Methods"
    '-------------------------------------------------
    'Name       Form1_Load
    '
    'Inputs     (None)
    '
    'Comments   Set up port and log file drop downs, etc.
    '
    '-------------------------------------------------
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-----------------------------------------------
        '               Create the ActiveX control
        '-----------------------------------------------
        objGps = New GpsClass
        ' This supplies the unit and format codes applied at Start.
        objGpsConstants = New GpsConstantsClass

        '-----------------------------------------------
        '               Populate port drop down
        '-----------------------------------------------
        ComboBoxPort.Items.Add("Garmin USB GPS")
        For i As Int16 = 1 To 16
            ComboBoxPort.Items.Add("COM" & i)

        Next
        ' Index 1 is COM1, because index 0 holds the USB entry. The port index is passed straight
        ' to DeviceSerialPort at Start, so the item order must stay USB first, then COM1 to COM16
        ' in sequence.
        ComboBoxPort.SelectedIndex = 1

        '-----------------------------------------------
        '               Populate baudrate drop down
        '-----------------------------------------------
        ComboBoxBaudrate.Items.Add("1200")
        ComboBoxBaudrate.Items.Add("2400")
        ComboBoxBaudrate.Items.Add("4800")
        ComboBoxBaudrate.Items.Add("9600")
        ComboBoxBaudrate.Items.Add("19200")
        ComboBoxBaudrate.Items.Add("38400")
        ComboBoxBaudrate.Items.Add("57600")
        ComboBoxBaudrate.Items.Add("115200")
        ' Index 2 selects 4800.
        ComboBoxBaudrate.SelectedIndex = 2

        '-----------------------------------------------
        '               Set up default logfile
        '-----------------------------------------------
        TextBoxLogfile.Text = Path.GetTempPath & "GpsLog.txt"

        '-----------------------------------------------
        '               Set up controls
        '-----------------------------------------------
        EnableControls()
    End Sub 'Form1_Load

    '-------------------------------------------------
    'Name       ButtonStart_Click
    '
    'Inputs     (None)
    '
    'Comments   Open the GPS device & log file (if 
    '           requested to do so).
    '
    '-------------------------------------------------
    Private Sub ButtonStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStart.Click
        '-----------------------------------------------
        '           Set up properties the way we want
        '-----------------------------------------------
        objGps.DeviceSerialPort = ComboBoxPort.SelectedIndex
        ' The baudrate box accepts typed text, and non-numeric text makes Parse throw before Open
        ' is attempted.
        objGps.DeviceBaudrate = Integer.Parse(ComboBoxBaudrate.Text)
        objGps.EnableChecksum = CheckBoxCrc.Checked
        objGps.DeviceTimeout = 2000
        objGps.LogGpsData = CheckBoxLogData.Checked
        ' The log path is read only at Start. Editing the box while open changes only what View
        ' opens.
        objGps.LogFile = TextBoxLogfile.Text
        ' These settings are applied only here. Changing a control while open has no effect until
        ' the next Start.
        objGps.UnitsAltitude = objGpsConstants.GPS_ALTITUDE_FEET
        objGps.UnitsSpeed = objGpsConstants.GPS_SPEED_KNOTS
        objGps.LatLonStringFormat = objGpsConstants.GPS_LATLONFORMAT_DM

        '-----------------------------------------------
        '           Attempt to open GPS device
        '-----------------------------------------------
        objGps.Open()

        '-----------------------------------------------
        '               Did this succeed?
        '-----------------------------------------------
        If (GetLastResult() = 0) Then
            'Allow reading of sats
            bOpened = True
        End If

        '-----------------------------------------------
        '           Adjust the screen settings
        '-----------------------------------------------
        EnableControls()
    End Sub 'ButtonStart_Click

    '-------------------------------------------------
    'Name       GetLastResult
    '
    'Inputs     (None)
    '
    'Comments   Call the GPS object for the last error
    '           encountered, & displays it in the text 
    '           box
    '
    '-------------------------------------------------
    Private Function GetLastResult()
        '-----------------------------------------------
        '               Put an error message in
        '-----------------------------------------------
        TextBoxResult.Text = objGps.LastError & " (" & objGps.LastErrorDescription & ")"

        '-----------------------------------------------
        '               Return last error
        '-----------------------------------------------
        Return (objGps.LastError)
    End Function 'GetLastResult

    '-------------------------------------------------
    'Name       EnableControls
    '
    'Inputs     (None)
    '
    'Comments   Disables controls for which changing
    '           the property does not affect the GPS
    '           device program is talking to.
    '           
    '-------------------------------------------------
    Private Sub EnableControls()
        '-----------------------------------------------
        '               Control enabled states
        '-----------------------------------------------
        ButtonStart.Enabled = Not bOpened
        ' While open, the device settings are locked, because they are applied only when Start is
        ' pressed.
        ButtonStop.Enabled = bOpened
        ComboBoxPort.Enabled = Not bOpened
        ComboBoxBaudrate.Enabled = Not bOpened AndAlso ComboBoxPort.SelectedIndex <> 0
        CheckBoxCrc.Enabled = Not bOpened AndAlso ComboBoxPort.SelectedIndex <> 0
        CheckBoxLogData.Enabled = Not bOpened

    End Sub 'EnableControls

    '-------------------------------------------------
    'Name       Timer_Elapsed
    '
    'Inputs     (None)
    '
    'Comments   Update window to reflect current GPS
    '           information.
    '
    '-------------------------------------------------
    Private Sub Timer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer.Elapsed
        '-----------------------------------------------
        '           Update if valid
        '-----------------------------------------------
        If (bOpened) Then
            '---------------------------------------
            '           Main info
            '---------------------------------------
            TextBoxLongitude.Text = objGps.gpsLongitudeString
            ' The timer runs from form creation, once per second. The bOpened check stops reads
            ' before Start and after Stop. SynchronizingObject is the form, so this handler runs
            ' on the UI thread and may set controls directly.
            TextBoxLatitude.Text = objGps.gpsLatitudeString
            ' The "feet" and "knots" suffixes match the units chosen at Start. Change them
            ' together with UnitsAltitude and UnitsSpeed.
            TextBoxAltitude.Text = objGps.gpsAltitude.ToString() & " feet"
            TextBoxSpeed.Text = objGps.gpsSpeed.ToString() & " knots"
            TextBoxCourse.Text = objGps.gpsCourse.ToString() & " degrees"
            TextBoxTime.Text = objGps.gpsTimeString
            TextBoxSats.Text = objGps.gpsSatellites.ToString()
            TextBoxFix.Text = objGps.gpsQuality.ToString()

            '---------------------------------------
            '           Get the sats used
            '---------------------------------------
            Dim objSatId As GpsSatelliteInfo
            Dim item As ListViewItem

            '---------------------------------------
            '           Go, Dogie, Go
            '---------------------------------------
            ListSats.Visible = False
            ' The list is rebuilt in full every tick, so satellites dropped from the fix
            ' disappear.
            ListSats.Items.Clear()

            objSatId = objGps.GetFirstSatellite()
            ' The walk stops at the first nonzero LastError, so only satellites read before that
            ' point are listed.
            do While (objGps.LastError = 0)
                ' A COM boolean True arrives as -1, so only satellites flagged as used for the fix
                ' are listed.
                If (objSatId.UsedForFix = -1) Then
                    ' The row text fills the PRN# column, and the sub-items must follow the column
                    ' order Elevation, Azimuth, Signal.
                    item = ListSats.Items.Add(objSatId.Id.ToString())
                    item.SubItems.Add(objSatId.Elevation.ToString())
                    item.SubItems.Add(objSatId.Azimuth.ToString())
                    item.SubItems.Add(objSatId.SignalNoiseRatio.ToString())
                End If
                ' This must run on every pass, including satellites not used for the fix.
                ' Otherwise the loop never advances to LastError becoming nonzero.
                objSatId = objGps.GetNextSatellite()
            Loop
            ListSats.Visible = True
        End If
    End Sub 'Timer_Elapsed

    '-------------------------------------------------
    'Name       ButtonStop_Click
    '
    'Inputs     (None)
    '
    'Comments   Close down serial port
    '
    '-------------------------------------------------
    Private Sub ButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStop.Click
        '-----------------------------------------------
        '               Close serial port
        '-----------------------------------------------
        objGps.Close()
        ' The flag is cleared whatever Close reports, so the timer stops reading immediately.
        bOpened = False

        '-----------------------------------------------
        '               Adjust the enabled state of
        '               selected controls
        '-----------------------------------------------
        EnableControls()
    End Sub 'ButtonStop_Click

    '-------------------------------------------------
    'Name       ButtonView_Click
    '
    'Inputs     (None)
    '
    'Comments   Look at the logfile...whatever is in it
    '
    '-------------------------------------------------
    Private Sub ButtonView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonView.Click
        '-----------------------------------------------
        '           Attempt to look at the file
        '-----------------------------------------------
        If (File.Exists(TextBoxLogfile.Text)) Then
            ' The file opens with whatever program the shell associates with its extension.
            ' Nothing happens when the file does not exist. Mono no longer hands a document to
            ' xdg-open itself, so on Unix xdg-open is started with the file.
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                System.Diagnostics.Process.Start("xdg-open", """" & TextBoxLogfile.Text & """")
            Else
                System.Diagnostics.Process.Start(TextBoxLogfile.Text)
            End If
        End If
    End Sub 'ButtonView_Click

    '-------------------------------------------------
    'Name       ButtonBrowse_Click
    '
    'Inputs     (None)
    '
    'Comments   Set up a file dialog
    '
    '-------------------------------------------------
    Private Sub ButtonBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowse.Click
        '-----------------------------------------------
        '           Create dialog
        '-----------------------------------------------
        Dim dlg As New System.Windows.Forms.SaveFileDialog()

        '-----------------------------------------------
        '               Set up dialog options
        '-----------------------------------------------
        dlg.Title = "Select Logfile"
        dlg.InitialDirectory = TextBoxLogfile.Text
        dlg.Filter = "All Files (*.*)|*.*|All files (*.*)|*.*"
        dlg.FilterIndex = 1
        dlg.RestoreDirectory = True

        '-----------------------------------------------
        '           Show dialog, act on result
        '-----------------------------------------------
        If (dlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            TextBoxLogfile.Text = dlg.FileName
        End If
    End Sub 'ButtonBrowse_Click

    '-------------------------------------------------
    'Name       ComboBoxPort_SelectedIndexChanged
    '
    'Inputs     (None)
    '
    'Comments   Can't set baudrate on USB
    '
    '-------------------------------------------------
    Private Sub ComboBoxPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxPort.SelectedIndexChanged
        '-----------------------------------------------
        '               Deal with USB
        '-----------------------------------------------
        If (ComboBoxPort.SelectedIndex = 0) Then
            ' Index 0 is the USB entry, where a baudrate and checksum setting do not apply.
            ComboBoxBaudrate.Enabled = False
            CheckBoxCrc.Enabled = False
        Else
            ComboBoxBaudrate.Enabled = True
            CheckBoxCrc.Enabled = True
        End If
    End Sub 'ComboBoxPort_SelectedIndexChanged
#End Region
End Class
