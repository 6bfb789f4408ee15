Imports System.IO

Public Class FSimulateGps
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Constant Declarations"
    ' Constants used for simulation
    Private Const EquatorCircumference As Integer = 40075160 '40,075,160 Meters
    Private Const PolarCircumference As Integer = 40008000  '40,008,000 Meters
    Private Const DegsInCircle As Integer = 360
    Private Const PI2 As Double = Math.PI * 2
    Private Const EquatorRadius As Integer = 6378160
    Private Const RadsPerDeg As Double = Math.PI / 180

    ' MailSlots for communicating with the Map form
    Const MailSlotSimName As String = "gpssim"  'MailSlot to receive simulated position information
    Const MailSlotMapName As String = "gpsmap"  'MailSlot to send simulated position information
#End Region

#Region "Variable declarations"

    'Mouse position variables
    Private mMouseLatitude As Double            'Latitude and longitude of the mouse cursor when moved over the map
    Private mMouseLongitude As Double
    Private mFixedLatitude As Double            'Latitude and longitude at last fixed position update (set by mouse click or Nema sentence. Adjusted
    Private mFixedLongitude As Double           'values are calculated for this position from time elapsed since last fixed position since the last GPS event
    Private mAdjustedLatitude As Double
    Private mAdjustedLongitude As Double
    Private mFixedTime As Date

    'Tracking parameters
    Private mHeading As Integer                 'Simulated Heading, Altitude and Speed
    Private mAltitude As Integer
    Private mSpeed As Double
    Private mUpdatePosition As Boolean          'Flag to break the link between setting a fixed position and setting a left-right speed or heading
    Private mUpdateSpeed As Boolean             'Flags to break the link between setting the speed and heading number control and the associated trackbar
    Private mUpdateHeading As Boolean
    Private mUpdateAltitude As Boolean

    'Mailslot communication
    Private mMailSlotSim As CMailSlot           'Mailslot for comminucation simulation updates
    Private mMailSlotMap As CMailSlot           'Mailslot for sending map updates via
    Public Event SimulationEnable(ByVal Enabled As Boolean)

#End Region

#Region "Private methods - Calculations"

    ' These two functions take a Distance in meters, and convert that to degrees of Latitude or
    ' Longitude. At the equator this is a straight conversion, however, since the distance between
    ' individual lines of Longitude converge at the poles, the conversion for this varies with the
    ' Latitude which must be passed into LongitudeMetersToDegrees

    Private Function LatitudeMetersToDegrees(ByVal Meters As Double) As Double
        ' 40,008,000 m / 360 is about 111,133 m per degree, so 1000 m is about 0.009 degrees.
        Return Meters / PolarCircumference * DegsInCircle              'Simpler as lines of Latitude are equidistant
    End Function
    Private Function LongitudeMetersToDegrees(ByVal Meters As Double, ByVal Latitude As Double) As Double
        Dim CircumferenceAtLatitude As Double
        CircumferenceAtLatitude = EquatorRadius * Math.Cos(Latitude * RadsPerDeg) * PI2
        ' Guards the division at the poles, where clamping can leave latitude at exactly ±90 and
        ' the cosine is nearly 0; east-west movement then stops. At 60 degrees the circumference
        ' is about 20,037,580 m, so 1000 m is about 0.018 degrees.
        If CircumferenceAtLatitude > 100 Then       'If we are too close to the poles, just return 0
            Return Meters / CircumferenceAtLatitude * DegsInCircle
        Else
            Return 0
        End If
    End Function

    ' This function updates mAdjustedLatitude and Longitude using mFixedLatitude and Longitude,
    ' the simulated speed and heading, and the time at which the last Fixed Latitude and Longitude
    ' was set.
    ' This update routine also updates the Latitude and Longitude numeric up downs on the form,
    ' although it reads in the values silently so as to not cause a feedback loop to the mFixedLatitude
    ' and mFixedLongitude update routine.
    Private Sub UpdateAdjustedPosition(Optional ByVal DoMapUpdate As Boolean = True)

        ' Calculate distance travelled since last Fixed update
        Dim ElapsedTime As System.TimeSpan = Now.Subtract(mFixedTime) 'Time since last fixed position
        Dim DistanceMeters As Double                'Distance since last fixed position
        ' mSpeed is in the unit picked in SpeedComboBox and is turned into km/h here. For example, 100 km/h for 36 s (0.01 h) gives 1000 m.
        Dim SpeedKmh As Double = mSpeed
        Select Case SpeedComboBox.SelectedIndex
            Case 1 'MPH
                SpeedKmh = mSpeed * 1.609344
            Case 2 'knots
                SpeedKmh = mSpeed * 1.852
        End Select
        DistanceMeters = SpeedKmh * ElapsedTime.TotalHours * 1000
        ' Calculate the X and Y components of the distance travelled from the heading
        Dim XMeters As Double
        Dim YMeters As Double
        XMeters = DistanceMeters * Math.Sin(mHeading * RadsPerDeg) 'Lateral distance travelled
        YMeters = DistanceMeters * Math.Cos(mHeading * RadsPerDeg) 'North-South distance travelled
        'Add to the Adjusted Latitude and Longitude
        mAdjustedLatitude = Math.Max(Math.Min(mFixedLatitude + LatitudeMetersToDegrees(YMeters), 90), -90)
        ' The clamps keep both values inside the Latitude and Longitude boxes' limits (±90, ±180),
        ' because assigning a NumericUpDown a value outside Minimum..Maximum throws. Longitude is
        ' clamped, not wrapped, so movement stops at ±180. The new latitude is passed so the
        ' longitude degrees fit where the position now is.
        mAdjustedLongitude = Math.Max(Math.Min(mFixedLongitude + LongitudeMetersToDegrees(XMeters, mAdjustedLatitude), 180), -180) 'Calculated

        ' Update the Latitude and Longitude boxes
        mUpdatePosition = True
        LatitudeNumericUpDown.Value = mAdjustedLatitude 'Silently upate the Latitude and Longitude boxes. The mUpdatePosition flag tells the box
        LongitudeNumericUpDown.Value = mAdjustedLongitude 'update routine not to perform its associated FixedCoordinate update
        mUpdatePosition = False

        ' Update the Dot
        DrawDot()
        If DoMapUpdate Then
            SendMapUpdate()
        End If
    End Sub

    'This subroutine sets and updates the fixed Latitude and longitude values when the user changes one of the actual points
    'The subroutine update mFixedLongitude and Latitude, sets mFixedTime to the current time, and calls UpdateAdjustedPosition
    'to update the current position. UpdateAdjustedPosition also updates the Dot position and the Latitude and Longitude boxes
    'on the form
    Private Sub UpdateFixedPosition(ByVal Latitude As Double, ByVal Longitude As Double, Optional ByVal DoMapUpdate As Boolean = True)
        ' Store the new fixed Latitude and Longitude
        mFixedLatitude = Latitude
        mFixedLongitude = Longitude
        'Update time
        mFixedTime = Now
        ' Restarting the clock makes dead reckoning run from the new point, with elapsed time
        ' counted from zero.
        UpdateAdjustedPosition(DoMapUpdate)
    End Sub
#End Region

#Region "Private methods - Map drawing"
    Private Sub SimulateGps_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Index 2 is "3D"; the other two pick the first items, km/h and meters. GetNmea reads
        ' these indexes.
        FixComboBox.SelectedIndex = 2
        SpeedComboBox.SelectedIndex = 0
        AltitudeComboBox.SelectedIndex = 0
        MapPicturePaint()
        ' The sim slot is created here to receive. The map slot is only constructed, and
        ' SendMapUpdate opens and closes it for each message.
        mMailSlotSim = New CMailSlot(MailSlotSimName)
        mMailSlotSim.Create()
        mMailSlotMap = New CMailSlot(MailSlotMapName)
    End Sub

    Private Sub MapPicturePaint()
        Static mMap As Bitmap
        ' The previous bitmap is disposed before a new one replaces it.
        If Not mMap Is Nothing Then mMap.Dispose()
        Dim MapWidth As Integer = 800
        Dim MapHeight As Integer = 400
        ' Drawn at a fixed 800 x 400 and stretched by the picture box's StretchImage mode.
        mMap = New Bitmap(MapWidth, MapHeight)
        Dim g As Graphics = Graphics.FromImage(mMap)
        DrawMap(g, MapWidth, MapHeight)
        DrawSatelliteLimits(g, MapWidth, MapHeight)
        g.Dispose()
        MapPictureBox.Image = mMap
    End Sub

    Private Sub DrawMap(ByVal g As Graphics, ByVal Width As Integer, ByVal Height As Integer)
        Static mWorldMap As Image
        If mWorldMap Is Nothing Then
            Dim ThisAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            ' The resource name is resolved in this form's namespace. The image is loaded once and
            ' kept for later calls.
            Dim MapStream As Stream = ThisAssembly.GetManifestResourceStream(Me.GetType(), "WorldMap.gif")
            Using Loaded As New Bitmap(MapStream)
                mWorldMap = New Bitmap(Loaded)
            End Using
            MapStream.Close()
        End If
        g.DrawImage(mWorldMap, 0, 0, Width, Height)
    End Sub

    Private Sub DrawSatelliteLimits(ByVal g As Graphics, ByVal Width As Integer, ByVal Height As Integer)
        ' The three arrays are parallel, one region per index. The loop runs 0 To 4, so each needs
        ' five entries.
        Static mRegion() As String = New String() {"AORW", "AORE", "IOR", "POR", "PACC"}
        Static mWestEdge() As Double = New Double() {-99, -36, 27, 120, -163}
        Static mEastEdge() As Double = New Double() {-34, 29, 122, -161, -97}
        Dim Index As Integer

        For Index = 0 To 4
            DrawLongitude(g, mWestEdge(Index), Width, Height)
            DrawLongitude(g, mEastEdge(Index), Width, Height)
            DrawLabel(g, -80, GetMedianLongitude(mWestEdge(Index), mEastEdge(Index)), Width, Height, mRegion(Index))
        Next
    End Sub

    Private Function GetMedianLongitude(ByVal Longitude1 As Double, ByVal Longitude2 As Double) As Double
        ' If the second longitude is not greater, the band crosses ±180, and the midpoint of the
        ' wider side is returned. For example, 120 and -161 give 150, the middle of 120..180.
        If Longitude2 > Longitude1 Then
            Return (Longitude1 + Longitude2) / 2
        ElseIf (180 - Longitude1) > (Longitude2 + 180) Then
            Return (180 + Longitude1) / 2
        Else
            Return (Longitude2 - 180) / 2
        End If
    End Function

    Private Sub DrawLabel(ByVal g As Graphics, ByVal Latitude As Double, ByVal Longitude As Double, ByVal Width As Integer, ByVal Height As Integer, ByVal Text As String)
        Static mBrush As SolidBrush = New SolidBrush(Color.DarkGreen)
        Static mFont As Font = New Font("Ariel", 10, FontStyle.Bold)
        Dim X As Integer
        Dim Y As Integer
        Dim Size As SizeF
        X = LongitudeToX(Longitude, Width)
        Y = LatitudeToY(Latitude, Height)
        Size = g.MeasureString(Text, mFont)
        ' A label that would run past either edge is drawn twice, flush left and flush right,
        ' matching a band that wraps around ±180.
        If (X + CInt(Size.Width) \ 2 > Width) OrElse (X - CInt(Size.Width) \ 2 < 0) Then
            g.DrawString(Text, mFont, mBrush, 0, Y - CInt(Size.Height) \ 2)
            g.DrawString(Text, mFont, mBrush, Width - CInt(Size.Width), Y - CInt(Size.Height) \ 2)
        Else
            g.DrawString(Text, mFont, mBrush, X - CInt(Size.Width) \ 2, Y - CInt(Size.Height) \ 2)
        End If
    End Sub

    Private Sub DrawLongitude(ByVal g As Graphics, ByVal Longitude As Double, ByVal Width As Integer, ByVal Height As Integer)
        Static mPen As Pen = New Pen(Color.FromArgb(90, 0, 130, 0))
        Dim X As Integer
        X = LongitudeToX(Longitude, Width)
        g.DrawLine(mPen, X, 0, X, Height)
    End Sub

    Private Sub DrawCircle(ByVal g As Graphics, ByVal Latitude As Double, ByVal Longitude As Double, ByVal Radius As Integer, ByVal Width As Integer, ByVal Height As Integer)
        Static mPen As Pen = New Pen(Color.FromArgb(90, 0, 130, 0))
        Dim Y As Integer = LatitudeToY(Latitude, Height)
        Dim X As Integer = LongitudeToX(Longitude, Width)
        ' W is the diameter in pixels, with 20000 spanning the full width. Radius 5000 at Width
        ' 800 gives 200.
        Dim W As Integer = Radius * Width \ 20000
        Dim H As Integer = W
        g.DrawEllipse(mPen, X - W \ 2, Y - H \ 2, W, H)
    End Sub

    Private Sub FSimulateGps_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closing only hides the form, so its position, settings and mailslots stay for the next
        ' Show.
        Me.Hide()
        e.Cancel = True
    End Sub

    Public Sub Initialize()
        RaiseEvent SimulationEnable(EnableCheckBox.Checked)
    End Sub
    Public Sub Deinitialize()
        RaiseEvent SimulationEnable(False)
    End Sub

    Public Property Latitude() As Double
        Get
            Return mAdjustedLatitude
        End Get
        Set(ByVal Value As Double)
            ' Goes through the box, whose ValueChanged handler re-anchors the position. A value
            ' outside ±90 throws.
            LatitudeNumericUpDown.Value = Value
        End Set
    End Property
    Public Property Longitude() As Double
        Get
            Return mAdjustedLongitude
        End Get
        Set(ByVal Value As Double)
            ' Same path as Latitude; a value outside ±180 throws.
            LongitudeNumericUpDown.Value = Value
        End Set
    End Property
    Public ReadOnly Property SimulateEnabled() As Boolean
        Get
            Return EnableCheckBox.Checked()
        End Get
    End Property

    ''' <summary>
    ''' Splits signed degrees into unsigned parts plus a hemisphere letter. For example, -33.8568
    ''' gives 33 degrees, 51.408 minutes (51 whole), 24.48 seconds and S.
    ''' </summary>
    Private Structure DMS
        Private mDegrees As Double
        Public Sub New(ByVal Degrees As Double)
            mDegrees = Degrees
        End Sub
        Public ReadOnly Property IntDegrees() As Integer
            Get
                Return Math.Floor(Math.Abs(mDegrees))
            End Get
        End Property
        Public ReadOnly Property DblMinutes() As Double
            Get
                Return (Math.Abs(mDegrees) - IntDegrees) * 60
            End Get
        End Property
        Public ReadOnly Property IntMinutes() As Integer
            Get
                Return Math.Floor(DblMinutes)
            End Get
        End Property
        Public ReadOnly Property DblSeconds() As Double
            Get
                Return (Math.Abs(mDegrees) - IntDegrees - IntMinutes / 60) * 3600
            End Get
        End Property
        Public ReadOnly Property IntSeconds() As Integer
            Get
                Return Math.Floor(DblSeconds)
            End Get
        End Property
        Public ReadOnly Property LatOrdinal() As Char
            Get
                If mDegrees < 0 Then Return "S"c Else Return "N"c
            End Get
        End Property
        Public ReadOnly Property LongOrdinal() As Char
            Get
                If mDegrees < 0 Then Return "W"c Else Return "E"c
            End Get
        End Property
    End Structure

    ''' <summary>
    ''' Each call returns the next sentence in turn: GGA, GSA, then RMC. No leading $ or checksum is
    ''' added here. Invariant culture keeps the decimal separator a point.
    ''' </summary>
    Public Function GetNmea() As String
        Dim Latitude As New DMS(mAdjustedLatitude)
        Dim Longitude As New DMS(mAdjustedLongitude)
        GetNmea = Nothing
        Dim DisplaySpeed As Double
        Dim DisplayAltitude As Double

        Select Case SpeedComboBox.SelectedIndex
            Case 0 'km/h
                ' Output speed is in knots: 100 km/h becomes 54, and 100 MPH becomes 86.9.
                DisplaySpeed = mSpeed * 0.54
            Case 1 'MPH
                DisplaySpeed = mSpeed * 0.869
            Case 2 'knots
                DisplaySpeed = mSpeed
        End Select
        Select Case AltitudeComboBox.SelectedIndex
            Case 0 'meters
                DisplayAltitude = mAltitude
            Case 1 'feet
                ' Altitude is written in meters: 1000 feet becomes 304.8.
                DisplayAltitude = mAltitude * 0.3048
        End Select

        Select Case sentenceIndex
            Case 0 'GGA
                ' Fix quality is 1 for 2D or 3D and 0 for None. The satellite count 09 and HDOP
                ' 1.0 are fixed.
                GetNmea = String.Format(System.Globalization.CultureInfo.InvariantCulture, _
                    "GPGGA,{0:HHmmss}.000,{1:00}{2:00.0000},{3:c},{4:000}{5:00.0000},{6:c},{7:c},09,1.0,{8:0.00},M,,,,0000", _
                    Date.UtcNow, Latitude.IntDegrees, Latitude.DblMinutes, Latitude.LatOrdinal, Longitude.IntDegrees, Longitude.DblMinutes, _
                    Longitude.LongOrdinal, IIf(FixComboBox.SelectedIndex > 0, "1"c, "0"c), DisplayAltitude)
            Case 1
                ' Mode is SelectedIndex + 1: None 1, 2D 2, 3D 3.
                GetNmea = String.Format(System.Globalization.CultureInfo.InvariantCulture, _
                    "GPGSA,A,{0},,,,,,,,,,,,,1.0,1.0,1.0", FixComboBox.SelectedIndex + 1)
            Case 2
                ' Status is A with a fix and V without. {0} is reused for the date, so time and
                ' date come from the same UTC instant.
                GetNmea = String.Format(System.Globalization.CultureInfo.InvariantCulture, _
                    "GPRMC,{0:HHmmss}.000,{1:c},{2:00}{3:00.0000},{4:c},{5:000}{6:00.0000},{7:c},{8:0.00},{9:000.00},{0:ddMMyy},,", _
                    Date.UtcNow, IIf(FixComboBox.SelectedIndex > 0, "A"c, "V"c), Latitude.IntDegrees, Latitude.DblMinutes, Latitude.LatOrdinal, Longitude.IntDegrees, _
                    Longitude.DblMinutes, Longitude.LongOrdinal, DisplaySpeed, mHeading)
        End Select

        sentenceIndex = sentenceIndex + 1
        If sentenceIndex > 2 Then sentenceIndex = 0
    End Function
#End Region

#Region "Private methods - Coordinate conversion"

    Private Sub MapPictureBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MapPictureBox.MouseMove
        Dim X As Double
        Dim Y As Double
        X = e.X / MapPictureBox.Width - 0.5
        Y = 0.5 - e.Y / MapPictureBox.Height
        ' X and Y run from -0.5 to 0.5, with north positive. Latitude uses the inverse of
        ' LatitudeToY, so the top edge (Y = 0.5) is about 87.7 degrees, not 90. Longitude is
        ' linear, and the full width spans 360 degrees.
        mMouseLatitude = 1.25 * Math.Atan(Math.Sinh(0.8 * Y)) * 180
        mMouseLongitude = X * DegsInCircle
        LatitudeStatusBarPanel.Text = String.Format("Latitude: {0:g4}", mMouseLatitude)
        LongitudeStatusBarPanel.Text = String.Format("Longitude: {0:g5}", mMouseLongitude)
    End Sub

    Private Sub MapPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MapPictureBox.Click
        ' Click carries no coordinates, so the position from the last MouseMove is used.
        UpdateFixedPosition(mMouseLatitude, mMouseLongitude)
    End Sub

    Private Function LatitudeToY(ByVal Latitude As Double, ByVal Height As Integer) As Integer
        ' Exact inverse of the formula in MapPictureBox_MouseMove, so a click puts the dot under
        ' the cursor. The -1 turns north upward, because screen Y grows downward. Latitude 0 gives
        ' Height / 2, the middle row.
        Return (1.25 * ASinh(Math.Tan(0.8 * Latitude / 180)) * -1 + 0.5) * Height
    End Function

    Private Function LongitudeToX(ByVal Longitude As Double, ByVal Width As Integer) As Integer
        Return (Longitude / DegsInCircle + 0.5) * (Width - 1)
    End Function

    Private Sub DrawDot()
        Dim X As Integer
        Dim Y As Integer
        Y = LatitudeToY(mAdjustedLatitude, MapPictureBox.Height)
        X = LongitudeToX(mAdjustedLongitude, MapPictureBox.Width)
        ' DotLabel belongs to the form, not the picture box, so the box's location is added.
        ' Subtracting half the dot's size centers it.
        DotLabel.Location = New System.Drawing.Point(MapPictureBox.Location.X + X - DotLabel.Width \ 2, MapPictureBox.Location.Y + Y - DotLabel.Height \ 2)
    End Sub

    ''' <summary>
    ''' Cycles 0, 1, 2 across GetNmea calls.
    ''' </summary>
    Dim sentenceIndex As Integer
    'Calculate the Inverse Hyperbolic Sine
    Private Function ASinh(ByVal z As Double) As Double
        ' z + Sqrt(1 + z * z) is positive for every real z, so the log is always defined.
        Return Math.Log(z + Math.Sqrt(1 + z * z))
    End Function
#End Region

#Region "Private methods - Event handlers"

    Private Sub LatitudeNumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LatitudeNumericUpDown.ValueChanged
        If Not mUpdatePosition Then
            UpdateFixedPosition(LatitudeNumericUpDown.Value, mAdjustedLongitude)
            DrawDot()
        End If
    End Sub

    Private Sub LongitudeNumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LongitudeNumericUpDown.ValueChanged
        If Not mUpdatePosition Then
            UpdateFixedPosition(mAdjustedLatitude, LongitudeNumericUpDown.Value)
            DrawDot()
        End If
    End Sub

    Private Sub FSimulateGps_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        DrawDot()
    End Sub

    Private Sub EnableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnableCheckBox.CheckedChanged
        RaiseEvent SimulationEnable(EnableCheckBox.Checked)
    End Sub

    Private Sub SpeedNumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpeedNumericUpDown.ValueChanged
        UpdateAdjustedPosition(False)
        mSpeed = SpeedNumericUpDown.Value
        If Not mUpdateSpeed Then
            mUpdateSpeed = True
            ' The one-decimal speed is rounded to a whole number. The trackbar and box share a 0
            ' to 200 range, so this stays in range.
            SpeedTrackBar.Value = mSpeed
            mUpdateSpeed = False
        End If
        ' Re-anchors at the current position so the new speed only counts from now on. Otherwise
        ' it would be applied to the whole time since the last fixed point and the dot would jump.
        UpdateFixedPosition(mAdjustedLatitude, mAdjustedLongitude) 'This updates the next action and Dot position
    End Sub

    Private Sub HeadingNumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HeadingNumericUpDown.ValueChanged
        UpdateAdjustedPosition(False)
        mHeading = HeadingNumericUpDown.Value
        If Not mUpdateHeading Then
            ' Keeps the radio handler from snapping the box to a multiple of 45, for example
            ' turning 100 into 90.
            mUpdateHeading = True
            ' Rounds to the nearest 45-degree button, so 338 to 359 round to 8 and pick north (340
            ' / 45 = 7.56). Whole-degree headings never fall exactly halfway, so the rounding mode
            ' does not matter.
            Select Case CInt(Math.Round(mHeading / 45)) 'This sets the heading radio boxes
                Case 0, 8
                    Heading0RadioButton.Checked = True
                Case 1
                    Heading1RadioButton.Checked = True
                Case 2
                    Heading2RadioButton.Checked = True
                Case 3
                    Heading3RadioButton.Checked = True
                Case 4
                    Heading4RadioButton.Checked = True
                Case 5
                    Heading5RadioButton.Checked = True
                Case 6
                    Heading6RadioButton.Checked = True
                Case 7
                    Heading7RadioButton.Checked = True
            End Select
            mUpdateHeading = False
        End If
        ' As in the speed handler, re-anchoring keeps the new heading from being applied to time
        ' already elapsed.
        UpdateFixedPosition(mAdjustedLatitude, mAdjustedLongitude)
    End Sub

    Private Sub AltitudeNumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AltitudeNumericUpDown.ValueChanged
        mAltitude = AltitudeNumericUpDown.Value
        If Not mUpdateAltitude Then
            mUpdateAltitude = True
            ' Trackbar and box both span 0 to 9999.
            AltitudeTrackBar.Value = mAltitude
            mUpdateAltitude = False
        End If
    End Sub

    Private Sub UpdateTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateTimer.Tick
        Static lastUpdate As Date
        ' The timer ticks every second, but the position is recomputed and sent only after more
        ' than 5 s. The static starts at Date.MinValue, so the first tick updates at once. The
        ' mailslot is polled every tick.
        If Now.Subtract(lastUpdate).TotalSeconds > 5 Then
            lastUpdate = Now
            UpdateAdjustedPosition(True)
        End If

        CheckMailSlot()
    End Sub

    Private Sub SpeedTrackBar_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpeedTrackBar.Scroll
        If Not mUpdateSpeed Then
            mUpdateSpeed = True
            SpeedNumericUpDown.Value = SpeedTrackBar.Value
            mUpdateSpeed = False
        End If
    End Sub

    Private Sub AltitudeTrackBar_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles AltitudeTrackBar.Scroll
        If Not mUpdateAltitude Then
            mUpdateAltitude = True
            AltitudeNumericUpDown.Value = AltitudeTrackBar.Value
            mUpdateAltitude = False
        End If
    End Sub

    Private Sub HeadingRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Heading0RadioButton.CheckedChanged, Heading1RadioButton.CheckedChanged, Heading2RadioButton.CheckedChanged, _
            Heading3RadioButton.CheckedChanged, Heading4RadioButton.CheckedChanged, Heading5RadioButton.CheckedChanged, Heading6RadioButton.CheckedChanged, Heading7RadioButton.CheckedChanged
        Dim Button As RadioButton
        Button = CType(sender, RadioButton)
        ' Checking one button also raises CheckedChanged on the one being cleared; only the newly
        ' checked button acts.
        If Button.Checked Then
            If Not mUpdateHeading Then
                mUpdateHeading = True 'Make sure we don't have recursive loops with the numeric box
                ' Setting the box raises HeadingNumericUpDown_ValueChanged. That handler still
                ' stores mHeading and re-anchors, but skips the radio sync while the flag is set.
                If Button Is Heading0RadioButton Then
                    HeadingNumericUpDown.Value = 0
                ElseIf Button Is Heading1RadioButton Then
                    HeadingNumericUpDown.Value = 45
                ElseIf Button Is Heading2RadioButton Then
                    HeadingNumericUpDown.Value = 90
                ElseIf Button Is Heading3RadioButton Then
                    HeadingNumericUpDown.Value = 135
                ElseIf Button Is Heading4RadioButton Then
                    HeadingNumericUpDown.Value = 180
                ElseIf Button Is Heading5RadioButton Then
                    HeadingNumericUpDown.Value = 225
                ElseIf Button Is Heading6RadioButton Then
                    HeadingNumericUpDown.Value = 270
                ElseIf Button Is Heading7RadioButton Then
                    HeadingNumericUpDown.Value = 315
                End If
                mUpdateHeading = False
            End If
        End If
    End Sub

    Private Sub NumericUpDown_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles AltitudeNumericUpDown.Validated, HeadingNumericUpDown.Validated, SpeedNumericUpDown.Validated, LongitudeNumericUpDown.Validated, LatitudeNumericUpDown.Validated
        Dim NumericUpDown As NumericUpDown
        Dim Value As Double
        NumericUpDown = CType(sender, NumericUpDown)
        Value = NumericUpDown.Value
    End Sub

    Private Sub CheckMailSlot()
        If mMailSlotSim IsNot Nothing Then
            ' At most one message is read per tick. The expected form is "latitude,longitude" in
            ' invariant culture; any other field count is ignored.
            Dim slotMessage As String = mMailSlotSim.GetMessage
            If slotMessage IsNot Nothing Then
                Dim fields() As String = slotMessage.Split(","c)
                Dim Lat As Double
                Dim [Long] As Double
                Try
                    If fields.Length = 2 Then
                        Lat = Double.Parse(fields(0), System.Globalization.CultureInfo.InvariantCulture)
                        [Long] = Double.Parse(fields(1), System.Globalization.CultureInfo.InvariantCulture)
                        ' False keeps a position that came from the map window from being sent
                        ' straight back to it.
                        UpdateFixedPosition(Lat, [Long], False)
                    End If
                Catch ex As FormatException
                    'Just drop this message if we get bad format data
                End Try
            End If
        End If
    End Sub

    Private Sub SendMapUpdate()
        Static lastSentLatitude As Double
        Static lastSentLongitude As Double
        ' Sends only when the position changed since the last call, so at zero speed nothing is
        ' put on the mailslot.
        If lastSentLatitude <> mAdjustedLatitude OrElse lastSentLongitude <> mAdjustedLongitude Then
            If mMailSlotMap IsNot Nothing Then
                mMailSlotMap.Open()
                mMailSlotMap.SendMessage(String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0:g},{1:g}", mAdjustedLatitude, mAdjustedLongitude))
                mMailSlotMap.Close()

            End If
        End If
        lastSentLatitude = mAdjustedLatitude
        lastSentLongitude = mAdjustedLongitude
    End Sub


#End Region


End Class
