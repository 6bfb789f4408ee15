' Simulates a moving GPS receiver on a world map. A fixed point and the time it was set are
' dead-reckoned forward by speed and heading to give the current position, which is shown as a dot
' and emitted as RMC, GGA and GSA sentence text by GetNmeaStrings or GetNmeaString. Position comes
' from map clicks, the latitude and longitude boxes, the Latitude and Longitude properties, or
' "lat,long" messages read from the gpssim mailslot, and it is reported as "lat,long" on the
' gpsmap mailslot. Speed, heading and altitude boxes stay in step with their track bars and radio
' buttons, and the mUpdate flags stop the change events from echoing back. A timer recomputes the
' position every five seconds, applies acceleration to speed and polls the mailslot.
#Region "Imports"

Imports System
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

#End Region

Public Class CSimulateGpsForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#Region "Constants and Private Members"

    Const EquatorCircumference As Integer = 40075160    'meters
    ''' <summary>
    ''' LatitudeMetersToDegrees uses this constant, so each meter north or south is the same
    ''' fraction of a meridian circle.
    ''' </summary>
    Const PolarCircumference As Integer = 40008000      'meters
    Const DegsInCircle As Integer = 360                 'degrees
    Const PI2 As Double = 2 * Math.PI
    ''' <summary>
    ''' Longitude scaling treats the earth as a sphere of this radius, so the circle at a latitude
    ''' is 2π times this radius times the cosine of that latitude.
    ''' </summary>
    Const EquatorRadius As Integer = 6378160            'meters
    ''' <summary>
    ''' Converts degrees to radians for the trigonometric calls, so 90 degrees gives π/2.
    ''' </summary>
    Const RadsPerDeg As Double = Math.PI * 2 / DegsInCircle

    'NOTE: these must be the same as in scope
    Const MailSlotSimName As String = "gpssim"
    Const MailSlotMapName As String = "gpsmap"

    'state
    Private mMouseLatitude As Double
    Private mMouseLongitude As Double
    ''' <summary>
    ''' The fixed latitude and longitude, with mFixedTime, anchor the current leg.
    ''' UpdateAdjustedPosition projects forward from them, and UpdateFixedPosition is the only code
    ''' that writes them.
    ''' </summary>
    Private mFixedLatitude As Double
    Private mFixedLongitude As Double
    ''' <summary>
    ''' This is the dead-reckoned position from the last calculation. The properties, the NMEA
    ''' builders, the dot and the map mailslot all read it, so it is only as fresh as the last
    ''' UpdateAdjustedPosition call.
    ''' </summary>
    Private mAdjustedLatitude As Double
    Private mAdjustedLongitude As Double
    Private mFixedTime As DateTime

    'set by numeric boxes
    Private mHeading As Integer ' in degrees
    Private mAltitude As Integer ' in selected altitude units
    Private mSpeed As Double ' in selected speed units

    ''' <summary>
    ''' Each flag is set while code writes a paired control, so the resulting change event neither
    ''' writes back nor, for position, re-anchors the leg.
    ''' </summary>
    Private mUpdatePosition As Boolean
    Private mUpdateSpeed As Boolean
    Private mUpdateHeading As Boolean
    Private mUpdateAltitude As Boolean

    'Local event for enable
    Public Event SimulationEnable(ByVal Enabled As Boolean)

    'Location mailslot
    Dim mMailSlotSim As CMailSlot
    Dim mMailSlotMap As CMailSlot

    'NMEA RMC String UPDATE RATE - per second
    Private mRMCRate As Integer
    ''' <summary>
    ''' Counts GetNmeaStrings calls and is never reset here.
    ''' </summary>
    Private mCallCount As Integer
    Private mIsScope As Boolean

    '''''''''''''''''''''''''''''''''''''''''''''''''''
    'NMEA Cycle
    Private mMyTurn As Integer = 0

    'Acceleration
    Private mAccel As Double

#End Region

#Region "Map Calculations"

    ''' <summary>
    ''' A degree of latitude has the same length everywhere, so 1000 m north gives 1000 / 40,008,000
    ''' × 360 ≈ 0.009 degrees. Negative meters move the point south.
    ''' </summary>
    Private Function LatitudeMetersToDegrees(ByVal Meters As Double) As Double
        Return Meters / PolarCircumference * DegsInCircle
    End Function

    ''' <summary>
    ''' A degree of longitude shrinks with the cosine of latitude. At 60° the circle is about
    ''' 20,038,000 m, so 1000 m east is about 0.018°.
    ''' </summary>
    Private Function LongitudeMetersToDegrees(ByVal Meters As Double, ByVal Latitude As Double) As Double
        Dim circumferenceAtLatitude As Double = EquatorRadius * Math.Cos(Latitude * RadsPerDeg) * PI2
        ' When the circle is 100 m or less, which is essentially at a pole, the division would
        ' blow up, so east-west travel there is treated as no change in longitude.
        If circumferenceAtLatitude > 100 Then
            Return Meters / circumferenceAtLatitude * DegsInCircle
        Else
            Return 0
        End If
    End Function

#End Region

#Region "Position Calculations"

    ''' <summary>
    ''' Projects the current position from the anchor. Elapsed time since mFixedTime times mSpeed,
    ''' converted to meters by the speed unit, is split by heading into north-south and east-west
    ''' parts. For example, 60 km/h for 30 minutes at heading 90 gives 30,000 m, all of it east. The
    ''' result goes to the boxes and the dot, and by default to the map mailslot.
    ''' </summary>
    Private Sub UpdateAdjustedPosition(Optional ByVal DoMapUpdate As Boolean = True)
        Dim distance As Double
        Dim timeDifference As TimeSpan = Now.Subtract(mFixedTime)

        'calculate distance traveled in meters
        Dim metersPerUnit As Double = 1000
        ' Index 0 is kilometers (the default 1000 m), 1 is statute miles and 2 is nautical miles.
        ' The knot and acceleration conversions below use the same index order.
        Select Case SpeedComboBox.SelectedIndex
            Case 1
                metersPerUnit = 1609.344
            Case 2
                metersPerUnit = 1852
        End Select
        distance = mSpeed * timeDifference.TotalHours * metersPerUnit

        ' Heading is measured clockwise from north, so sine gives the eastward part and cosine the
        ' northward part. A heading of 180 gives a negative northward distance.
        Dim eastWestDistance As Double = distance * Math.Sin(mHeading * RadsPerDeg)
        Dim northSouthDistance As Double = distance * Math.Cos(mHeading * RadsPerDeg)

        'find how many degrees we've traveled
        mAdjustedLatitude = Math.Max(Math.Min(mFixedLatitude + LatitudeMetersToDegrees(northSouthDistance), 90), -90)
        mAdjustedLongitude = Math.Max(Math.Min(mFixedLongitude + LongitudeMetersToDegrees(eastWestDistance, mAdjustedLatitude), 180), -180)

        'update numeric boxes (rounding)
        mUpdatePosition = True
        LatitudeNumericUpDown.Value = mAdjustedLatitude
        LongitudeNumericUpDown.Value = mAdjustedLongitude
        mUpdatePosition = False

        DrawDot()

        ' Callers that got the position from the sim mailslot pass False, so the position is not
        ' echoed back on the map mailslot.
        If DoMapUpdate Then SendMapUpdate()
    End Sub

    ''' <summary>
    ''' Starts a new leg by storing the given point and the current time as the anchor. The
    ''' recalculation then sees almost no elapsed time, so the adjusted position is the given point
    ''' after clamping.
    ''' </summary>
    Private Sub UpdateFixedPosition(ByVal Latitude As Double, _
                                    ByVal Longitude As Double, _
                                    Optional ByVal DoMapUpdate As Boolean = True)
        mFixedLatitude = Latitude
        mFixedLongitude = Longitude
        mFixedTime = Now
        UpdateAdjustedPosition(DoMapUpdate)
    End Sub

    Public Property RMCRate() As Integer
        Get
            Return mRMCRate
        End Get
        Set(ByVal Value As Integer)
            mRMCRate = Value
        End Set
    End Property

#End Region

#Region "Windows Event Handlers"

    ''' <summary>
    ''' The code treats speed index 0 as km/h and altitude index 0 as meters. Fix index 2 gives RMC
    ''' status A, GGA quality 1 and GSA mode 3.
    ''' </summary>
    Private Sub CSimulateGpsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FixComboBox.SelectedIndex = 2
        SpeedComboBox.SelectedIndex = 0
        AltitudeComboBox.SelectedIndex = 0

        ' create map bitmap
        MapPicturePaint()

        ' create the NMEA location mailslot for the driver to read
        mMailSlotSim = New CMailSlot(MailSlotSimName)
        ' Only the sim slot is created here, as the reading end that CheckMailSlot polls.
        mMailSlotSim.Create()

        ' create the map update mailslot for scope to read
        mMailSlotMap = New CMailSlot(MailSlotMapName)
    End Sub

#End Region

#Region "Map Drawing"

    ''' <summary>
    ''' Rebuilds the 800 by 400 background by scaling the world map into it and drawing the region
    ''' lines and labels on top. The bitmap is held in a static so the previous one can be disposed
    ''' on the next call.
    ''' </summary>
    Private Sub MapPicturePaint()
        Static mapBitmap As Bitmap

        If Not mapBitmap Is Nothing Then mapBitmap.Dispose()

        Dim g As Graphics
        Dim width As Integer = 800
        Dim height As Integer = 400

        mapBitmap = New Bitmap(width, height)
        g = Graphics.FromImage(mapBitmap)
        DrawMap(g, width, height)
        DrawSatelliteLimits(g, width, height)
        g.Dispose()
        MapPictureBox.Image = mapBitmap

    End Sub

    ''' <summary>
    ''' The embedded map is decoded once and cached in a static. It is copied into a new Bitmap
    ''' because a Bitmap built from a stream needs that stream left open, and the copy lets both the
    ''' stream and the first bitmap be released.
    ''' </summary>
    Private Sub DrawMap(ByVal g As Graphics, ByVal Width As Integer, ByVal Height As Integer)
        Static worldMap As Image

        If worldMap Is Nothing Then
            Dim assm As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()

            Dim file As System.IO.Stream = assm.GetManifestResourceStream(Me.GetType, "WorldMap.gif")
            ' load the image from file
            Using loaded As New Bitmap(file)
                worldMap = New Bitmap(loaded)
            End Using
            file.Close()
        End If

        ' Scales the cached map to the requested size, whatever its own dimensions are.
        g.DrawImage(worldMap, 0, 0, Width, Height)
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''
    'Draw Satellite Limits
    Private Sub DrawSatelliteLimits(ByVal g As Graphics, ByVal Width As Integer, ByVal Height As Integer)
        Static names As String() = New String() {"AORW", "AORE", "IOR", "POR", "PACC"}
        ' Each region lies between westEdges(i) and eastEdges(i). An east edge smaller than its
        ' west edge (120 to -161) means the region wraps across 180°.
        Static westEdges As Double() = New Double() {-99, -36, 27, 120, -163}
        Static eastEdges As Double() = New Double() {-34, 29, 122, -161, -97}

        ' Each region gets a line at both of its edges and a label at latitude -80.
        ' GetMedianLongitude places the label, so regions that wrap across 180° still get a
        ' position.
        For i As Int32 = 0 To 4
            DrawLongitude(g, westEdges(i), Width, Height)
            DrawLongitude(g, eastEdges(i), Width, Height)
            DrawLabel(g, -80, GetMedianLongitude(westEdges(i), eastEdges(i)), Width, Height, names(i))
        Next
    End Sub


    ''' <summary>
    ''' Without wrap this is the plain average, so -163 and -97 give -130. With wrap it averages the
    ''' wider of the two pieces on either side of 180°. For 120 to -161 the piece east of 120 spans
    ''' 60° against 19°, giving (180 + 120) / 2 = 150. For 170 to -100 it gives (-100 - 180) / 2 =
    ''' -140.
    ''' </summary>
    Private Function GetMedianLongitude(ByVal Longitude1 As Double, ByVal Longitude2 As Double) As Double
        If Longitude2 > Longitude1 Then
            Return (Longitude1 + Longitude2) / 2
        ElseIf 180 - Longitude1 > Longitude2 + 180 Then
            Return (180 + Longitude1) / 2
        Else
            Return (Longitude2 - 180) / 2
        End If
    End Function

    '''''''''''''''''''''''''''''''''''''''''''''''''''
    'Draw Labels
    Private Sub DrawLabel(ByVal g As Graphics, _
                          ByVal Latitude As Double, _
                          ByVal Longitude As Double, _
                          ByVal Width As Integer, _
                          ByVal Height As Integer, _
                          ByVal Text As String)
        'cache variables that won't change
        Static Brush As New SolidBrush(Color.DarkGreen)
        ' The brush and font are static, so they are made once and reused by every call.
        Static font As New Font("Ariel", 10, FontStyle.Bold)

        Dim centerX As Integer = LongitudeToX(Longitude, Width)
        Dim centerY As Integer = LatitudeToY(Latitude, Height)
        Dim size As SizeF = g.MeasureString(Text, font)

        ' If the text would run past either edge it is drawn twice, flush left and flush right, so
        ' a label near ±180 shows on both sides. Otherwise it is centred on the point.
        If centerX + CInt(size.Width) \ 2 > Width OrElse _
           centerX - CInt(size.Width) \ 2 < 0 Then
            g.DrawString(Text, font, Brush, 0, centerY - CInt(size.Height) \ 2)
            g.DrawString(Text, font, Brush, Width - CInt(size.Width), centerY - CInt(size.Height) \ 2)
        Else
            g.DrawString(Text, font, Brush, centerX - CInt(size.Width) \ 2, centerY - CInt(size.Height) \ 2)
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''
    'Draw Longitude Lines
    Private Sub DrawLongitude(ByVal g As Graphics, ByVal Longitude As Double, ByVal Width As Integer, ByVal Height As Integer)
        ' The alpha of 90 makes the green line semi-transparent, so the map shows through it.
        Static pen As New Pen(Color.FromArgb(90, 0, 130, 0))
        Dim x As Integer = LongitudeToX(Longitude, Width)
        g.DrawLine(pen, x, 0, x, Height)
    End Sub

    ''' <summary>
    ''' Draws an ellipse centred on the point with width and height of Radius × Width \ 20000
    ''' pixels, using integer division. Radius 10000 on an 800-pixel map gives 400.
    ''' </summary>
    Private Sub DrawCircle(ByVal g As Graphics, _
                           ByVal Latitude As Double, _
                           ByVal Longitude As Double, _
                           ByVal Radius As Integer, _
                           ByVal Width As Integer, _
                           ByVal Height As Integer)
        Static pen As New Pen(Color.FromArgb(90, 0, 130, 0))
        Dim y As Integer = LatitudeToY(Latitude, Height)
        Dim x As Integer = LongitudeToX(Longitude, Width)
        Dim w As Integer = Radius * Width \ 20000
        Dim h As Integer = w
        g.DrawEllipse(pen, x - w \ 2, y - h \ 2, w, h)
    End Sub
#End Region

#Region "Initialize and Deinitialize enable states"

    ''' <summary>
    ''' Closing is cancelled and the form is only hidden. The instance, its mailslots and its state
    ''' survive, and the same form can be shown again.
    ''' </summary>
    Private Sub CSimulateGpsForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.Hide()
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Reports the check box state to SimulationEnable handlers. Deinitialize reports False
    ''' whatever the box shows.
    ''' </summary>
    Public Sub Initialize()
        RaiseEvent SimulationEnable(EnableCheckBox.Checked)
    End Sub

    Public Sub Deinitialize()
        RaiseEvent SimulationEnable(False)
    End Sub

    ''' <summary>
    ''' Setting writes the latitude box, whose ValueChanged handler re-anchors at the new latitude
    ''' and the current adjusted longitude. Getting returns the last dead-reckoned value, not one
    ''' computed at the time of the call.
    ''' </summary>
    Public Property Latitude() As Double
        Get
            Return mAdjustedLatitude
        End Get
        Set(ByVal Value As Double)
            LatitudeNumericUpDown.Value = Value
        End Set
    End Property

    ''' <summary>
    ''' Works like Latitude: setting goes through the longitude box and re-anchors, and getting
    ''' returns the last computed value.
    ''' </summary>
    Public Property Longitude() As Double
        Get
            Return mAdjustedLongitude
        End Get
        Set(ByVal Value As Double)
            LongitudeNumericUpDown.Value = Value
        End Set
    End Property

    Public ReadOnly Property SimulateEnabled() As Boolean
        Get
            Return EnableCheckBox.Checked
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Builds the sentences due on this call from one shared counter. GGA comes every fourth call
    ''' and GSA every second call. With RMCRate 2, call 0 gives all three sentences, call 1 gives
    ''' none and call 2 gives RMC and GSA. The list can be empty.
    ''' </summary>
    Public Function GetNmeaStrings() As List(Of String)
        Dim adjustedAltitude As Double
        Dim latitude As New DMS(mAdjustedLatitude)
        Dim longitude As New DMS(mAdjustedLongitude)
        Dim strings As New List(Of String)

        'speed conversion - in knots
        Dim speed As Double
        ' Converts the shown speed to knots: km/h × 0.54 and mph × 0.869, with knots unchanged. If
        ' no index matches, speed stays 0.
        Select Case SpeedComboBox.SelectedIndex
            Case 0
                speed = mSpeed * 0.54
            Case 1
                speed = mSpeed * 0.869
            Case 2
                speed = mSpeed
        End Select

        'altitude conversion - in meters
        Select Case AltitudeComboBox.SelectedIndex
            ' The altitude box is in meters at index 0 and in feet at index 1, and feet are
            ' converted at 0.3048 m each.
            Case 0
                adjustedAltitude = mAltitude
            Case 1
                adjustedAltitude = mAltitude * 0.3048
        End Select

        ' AndAlso binds tighter than OrElse, so this reads RMCRate = 1 OrElse (RMCRate > 1 AndAlso
        ' ...). The Mod is never reached with a zero or negative rate.
        If RMCRate = 1 OrElse RMCRate > 1 AndAlso mCallCount Mod RMCRate = 0 Then
            strings.Add(GetNmeaRMC(speed, latitude, longitude))
        End If

        If mCallCount Mod 4 = 0 Then strings.Add(GetNmeaGGA(adjustedAltitude, latitude, longitude))
        If mCallCount Mod 2 = 0 Then strings.Add(GetNmeaGSA())

        ' mCallCount counts calls and drives all three schedules above.
        mCallCount += 1

        Return strings
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function GetNmeaString() As String
        ' Returns one sentence per call, rotating RMC, GGA and GSA through mMyTurn, which is
        ' separate from the counter GetNmeaStrings uses. The unit conversions are the same as in
        ' GetNmeaStrings.
        Dim altitudeFinal As Double

        Dim latitude As New DMS(mAdjustedLatitude)
        Dim longitude As New DMS(mAdjustedLongitude)
        Dim sentence As String = Nothing

        'speed conversion - in knots
        Dim speed As Double

        Select Case SpeedComboBox.SelectedIndex
            Case 0
                speed = mSpeed * 0.54
            Case 1
                speed = mSpeed * 0.869
            Case 2
                speed = mSpeed
        End Select

        'altitude conversion - in meters
        Select Case AltitudeComboBox.SelectedIndex
            Case 0
                altitudeFinal = mAltitude
            Case 1
                altitudeFinal = mAltitude * 0.3048
        End Select

        'cycle through the sentence types "$GPRMC", "$GPGGA" and "$GPGSA"
        Select Case mMyTurn
            Case 0
                sentence = GetNmeaRMC(speed, latitude, longitude)
                mMyTurn += 1
            Case 1
                sentence = GetNmeaGGA(altitudeFinal, latitude, longitude)
                mMyTurn += 1
            Case 2
                sentence = GetNmeaGSA()
                'reset mMyTurn to 0 to continue
                mMyTurn = 0
        End Select

        Return sentence
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private Function GetNmeaRMC(ByVal SpeedInKnots As Double, ByVal Latitude As DMS, ByVal Longitude As DMS) As String
        'NMEA Fixed Location - RMC
        Dim ic As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
        ' Builds the RMC body without a leading $ or a checksum. Argument 0 supplies both the UTC
        ' time and the trailing ddMMyy date. Degrees and minutes are packed as ddmm.mmmm and
        ' dddmm.mmmm, so latitude 37.5 gives 3730.0000,N and longitude -122.25 gives 12215.0000,W.
        ' Char and String arguments ignore their format specifiers and are written as they are.
        Dim sFormat As String = _
            "GPRMC,{0:HHmmss}.000,{1:c},{2:00}{3:00.0000},{4:c},{5:000}{6:00.0000},{7:c},{8:0.00},{9:s},{0:ddMMyy},,"
        ' Status is A when the fix box is past index 0 and V otherwise. The course field is blank
        ' below 0.1 knots, and otherwise the integer heading is written as 000.00, so 45 gives
        ' 045.00.
        Dim objects() As Object = {DateTime.UtcNow, _
                                   IIf(FixComboBox.SelectedIndex > 0, "A"c, "V"c), _
                                   Latitude.IntDegrees, _
                                   Latitude.DblMinutes, _
                                   Latitude.LatOrdinal, _
                                   Longitude.IntDegrees, _
                                   Longitude.DblMinutes, _
                                   Longitude.LongOrdinal, _
                                   SpeedInKnots, _
                                   IIf(SpeedInKnots < 0.1, _
                                       String.Empty, String.Format(ic, "{0:000.00}", mHeading))}
        ' Invariant culture keeps the decimal separator a period whatever the machine's locale.
        Return String.Format(ic, sFormat, objects)
    End Function

    ''' <summary>
    ''' The GSA mode is the fix index plus one. Satellite fields are left empty, and all three
    ''' dilution values are fixed at 1.0.
    ''' </summary>
    Private Function GetNmeaGSA() As String
        Dim ic As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
        Dim sFormat As String = "GPGSA,A,{0},,,,,,,,,,,,,1.0,1.0,1.0"
        Dim objects() As Object = {FixComboBox.SelectedIndex + 1}
        Return String.Format(ic, sFormat, objects)
    End Function

    ''' <summary>
    ''' The GGA body has fix quality 1 when the fix box is past index 0 and 0 otherwise, a fixed
    ''' satellite count of 09, HDOP 1.0 and altitude in meters to two decimals. Positions are packed
    ''' the same way as in RMC.
    ''' </summary>
    Private Function GetNmeaGGA(ByVal AltitudeInMeters As Double, ByVal Latitude As DMS, ByVal Longitude As DMS) As String
        'NMEA GGA 
        Dim ic As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
        Dim sFormat As String = "GPGGA,{0:HHmmss}.000,{1:00}{2:00.0000},{3:c},{4:000}{5:00.0000},{6:c},{7:c},09,1.0,{8:0.00},M,,,,0000"

        Dim objects() As Object = {DateTime.UtcNow, _
                                   Latitude.IntDegrees, _
                                   Latitude.DblMinutes, _
                                   Latitude.LatOrdinal, _
                                   Longitude.IntDegrees, _
                                   Longitude.DblMinutes, _
                                   Longitude.LongOrdinal, _
                                   IIf(FixComboBox.SelectedIndex > 0, "1"c, "0"c), _
                                   AltitudeInMeters}
        Return String.Format(ic, sFormat, objects)
    End Function

    Private Sub MapPictureBox_MouseMove(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.MouseEventArgs) _
                                        Handles MapPictureBox.MouseMove
        ' This is the inverse of LatitudeToY: 225 × atan(sinh(0.8 × (0.5 − y/height))). The middle
        ' row gives 0 and the top row gives about 87.8, so the map does not reach the poles.
        ' Longitude is linear, from −180 at the left edge to +180 at the right.
        mMouseLatitude = 1.25 * Math.Atan(Math.Sinh(0.8 * (0.5 - e.Y / MapPictureBox.Height))) * 180.0
        mMouseLongitude = ((e.X / MapPictureBox.Width) - 0.5) * DegsInCircle
        LatitudeStatusBarPanel.Text = String.Format("Latitude: {0:g4}", mMouseLatitude)
        LongitudeStatusBarPanel.Text = String.Format("Longitude: {0:g5}", mMouseLongitude)
    End Sub

    Private Sub MapPictureBox_Click(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles MapPictureBox.Click
        ' A click uses the coordinates stored by the last MouseMove, not the click point itself.
        UpdateFixedPosition(mMouseLatitude, mMouseLongitude)
    End Sub

    ''' <summary>
    ''' Computes y = (0.5 − 1.25 × asinh(tan(0.8 × latitude / 180))) × height. Latitude 0 maps to
    ''' the middle row, and the sign flip puts north at the top.
    ''' </summary>
    Private Function LatitudeToY(ByVal Latitude As Double, ByVal Height As Integer) As Integer
        Return CInt((1.25 * ASinh(Math.Tan(0.8 * Latitude / 180.0)) * -1 + 0.5) * Height)
    End Function

    ''' <summary>
    ''' Longitude is spread linearly over Width − 1 pixels, so −180 gives 0 and 180 gives Width − 1.
    ''' CInt rounds half to even, so 0 on 800 pixels gives 400.
    ''' </summary>
    Private Function LongitudeToX(ByVal Longitude As Double, ByVal Width As Integer) As Integer
        Return CInt(((Longitude / DegsInCircle) + 0.5) * (Width - 1))
    End Function

    ''' <summary>
    ''' Places the dot label over the map by offsetting from the picture box's location and centring
    ''' the label on the point. The resize handler calls it again because it uses the box's current
    ''' size.
    ''' </summary>
    Private Sub DrawDot()
        Dim y As Integer = LatitudeToY(mAdjustedLatitude, MapPictureBox.Height)
        Dim x As Integer = LongitudeToX(mAdjustedLongitude, MapPictureBox.Width)
        DotLabel.Location = New Point(MapPictureBox.Location.X + x - DotLabel.Width \ 2, _
                                      MapPictureBox.Location.Y + y - DotLabel.Height \ 2)
    End Sub

    ''' <summary>
    ''' Inverse hyperbolic sine, the counterpart of the Math.Sinh call in MapPictureBox_MouseMove.
    ''' </summary>
    Private Function ASinh(ByVal z As Double) As Double
        Return Math.Log(z + Math.Sqrt(1 + z * z))
    End Function

#Region "Address Content Changes"



    Private Sub LatitudeNumericUpDown_ValueChanged(ByVal sender As Object, _
                                                   ByVal e As EventArgs) _
                                                   Handles LatitudeNumericUpDown.ValueChanged
        ' User edits re-anchor at the new latitude and keep the current adjusted longitude. Writes
        ' made by UpdateAdjustedPosition are skipped through mUpdatePosition.
        If Not mUpdatePosition Then
            UpdateFixedPosition(LatitudeNumericUpDown.Value, mAdjustedLongitude)
            DrawDot()
        End If
    End Sub

    Private Sub LongitudeNumericUpDown_ValueChanged(ByVal sender As Object, _
                                                    ByVal e As EventArgs) _
                                                    Handles LongitudeNumericUpDown.ValueChanged
        If Not mUpdatePosition Then
            UpdateFixedPosition(mAdjustedLatitude, LongitudeNumericUpDown.Value)
            DrawDot()
        End If
    End Sub

    Private Sub CSimulateGpsForm_Resize(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles MyBase.Resize
        DrawDot()
    End Sub

    Private Sub EnableCheckBox_CheckedChanged(ByVal sender As Object, _
                                              ByVal e As System.EventArgs) _
                                              Handles EnableCheckBox.CheckedChanged
        RaiseEvent SimulationEnable(EnableCheckBox.Checked)
    End Sub

    Private Sub SpeedNumericUpDown_ValueChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                                                Handles SpeedNumericUpDown.ValueChanged
        ' Rolls the position forward at the old speed before taking the new one, then re-anchors.
        ' Without this first call, the whole leg since the last anchor would be recomputed at the
        ' new speed.
        UpdateAdjustedPosition(False)
        mSpeed = SpeedNumericUpDown.Value
        If Not mUpdateSpeed Then
            ' The flag marks this as a programmatic write so SpeedTrackBar_Scroll does not write
            ' the box back.
            mUpdateSpeed = True
            SpeedTrackBar.Value = mSpeed
            mUpdateSpeed = False
        End If
        UpdateFixedPosition(mAdjustedLatitude, mAdjustedLongitude)
    End Sub


    Private Sub AccelNumericUpDown_ValueChanged(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) _
                                                Handles AccelNumericUpDown.ValueChanged
        ' Acceleration is held in m/s² and applied once per timer tick by CalculateSpeedFromAccel.
        mAccel = AccelNumericUpDown.Value
    End Sub

    Private Sub AccelTrackBar_Scroll(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
                                     Handles AccelTrackBar.Scroll
        ' The track bar works in tenths, so a position of 25 sets 2.5.
        AccelNumericUpDown.Value = AccelTrackBar.Value / 10
    End Sub

    Private Sub HeadingNumericUpDown_ValueChanged(ByVal sender As Object, _
                                                  ByVal e As System.EventArgs) _
                                                  Handles HeadingNumericUpDown.ValueChanged
        ' Uses the same roll-forward then re-anchor order as the speed handler, so the new heading
        ' starts from the current position.
        UpdateAdjustedPosition(False)
        mHeading = HeadingNumericUpDown.Value
        If Not mUpdateHeading Then
            mUpdateHeading = True
            ' Snaps the heading to the nearest of the eight 45° buttons. 68 / 45 = 1.51 rounds to
            ' 2 (90°), and 350 / 45 = 7.78 rounds to 8, which is north again, hence Case 0, 8.
            Select Case CInt(Math.Round(mHeading / 45))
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
        UpdateFixedPosition(mAdjustedLatitude, mAdjustedLongitude)
    End Sub

    Private Sub AltitudeNumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AltitudeNumericUpDown.ValueChanged
        ' Altitude does not affect position, so nothing is re-anchored here. The value is read
        ' only when GGA is built.
        mAltitude = AltitudeNumericUpDown.Value
        If Not mUpdateAltitude Then
            mUpdateAltitude = True
            AltitudeTrackBar.Value = mAltitude
            mUpdateAltitude = False
        End If
    End Sub

    Private Sub UpdateTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateTimer.Tick
        Static lastUpdate As DateTime

        'update my postion, don't wait for scope.
        'drivers won't send an rmc unless scope sends a map update.  
        'if scope fails to send a map update, the positions are out of sync.
        If Now.Subtract(lastUpdate).TotalSeconds > 5 Then
            lastUpdate = Now
            UpdateAdjustedPosition()
        End If

        CalculateSpeedFromAccel()
        CheckMailSlot()
    End Sub

    Private Sub SpeedTrackBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedTrackBar.Scroll
        If Not mUpdateSpeed Then
            mUpdateSpeed = True
            ' Writing the box raises its ValueChanged handler, which re-anchors with the new
            ' speed.
            SpeedNumericUpDown.Value = SpeedTrackBar.Value
            mUpdateSpeed = False
        End If
    End Sub

    Private Sub AltitudeTrackBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AltitudeTrackBar.Scroll
        If Not mUpdateAltitude Then
            mUpdateAltitude = True
            AltitudeNumericUpDown.Value = AltitudeTrackBar.Value
            mUpdateAltitude = False
        End If
    End Sub

    Private Sub HeadingRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Heading4RadioButton.CheckedChanged, Heading3RadioButton.CheckedChanged, Heading2RadioButton.CheckedChanged, Heading1RadioButton.CheckedChanged, Heading0RadioButton.CheckedChanged, Heading5RadioButton.CheckedChanged, Heading6RadioButton.CheckedChanged, Heading7RadioButton.CheckedChanged
        Dim button As RadioButton = sender
        ' CheckedChanged fires for both the button turned off and the one turned on, so only the
        ' checked one acts. Writing the heading box runs its handler, which sees mUpdateHeading
        ' set and skips reselecting a button but still re-anchors with the new heading.
        If button.Checked Then
            If Not mUpdateHeading Then
                mUpdateHeading = True
                If button Is Heading0RadioButton Then
                    HeadingNumericUpDown.Value = 0
                ElseIf button Is Heading1RadioButton Then
                    HeadingNumericUpDown.Value = 45
                ElseIf button Is Heading2RadioButton Then
                    HeadingNumericUpDown.Value = 90
                ElseIf button Is Heading3RadioButton Then
                    HeadingNumericUpDown.Value = 135
                ElseIf button Is Heading4RadioButton Then
                    HeadingNumericUpDown.Value = 180
                ElseIf button Is Heading5RadioButton Then
                    HeadingNumericUpDown.Value = 225
                ElseIf button Is Heading6RadioButton Then
                    HeadingNumericUpDown.Value = 270
                ElseIf button Is Heading7RadioButton Then
                    HeadingNumericUpDown.Value = 315
                End If
                mUpdateHeading = False
            End If
        End If
    End Sub

    Private Sub NumericUpDown_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles LatitudeNumericUpDown.Validated, LongitudeNumericUpDown.Validated, SpeedNumericUpDown.Validated, HeadingNumericUpDown.Validated, AltitudeNumericUpDown.Validated

        Dim obj As NumericUpDown = sender

        Dim number As Double = CDbl(obj.Value)
    End Sub

    ''' <summary>
    ''' Takes at most one message per call. A message such as "47.6,-122.3" is parsed with invariant
    ''' culture and re-anchors there. Any other number of fields is ignored, and values that do not
    ''' parse are dropped. DoMapUpdate is False, so the position is not echoed back on the map slot.
    ''' </summary>
    Private Sub CheckMailSlot()

        'read location updates from drivers
        If Not mMailSlotSim Is Nothing Then
            Dim s As String = mMailSlotSim.GetMessage()
            If Not s Is Nothing Then
                Dim items As String() = s.Split(","c)
                Try
                    'parse out latitude and longitude
                    If items.Length = 2 Then
                        UpdateFixedPosition(Double.Parse(items(0), System.Globalization.CultureInfo.InvariantCulture), _
                                            Double.Parse(items(1), System.Globalization.CultureInfo.InvariantCulture), False)
                    End If
                Catch ex As FormatException
                    'ignore conversion errors
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sends the adjusted position as "lat,long" in general format, but only when it differs from
    ''' the values last recorded here. The statics start at 0, so a first position of exactly 0,0 is
    ''' not sent.
    ''' </summary>
    Private Sub SendMapUpdate()
        Static lastSentLatitude As Double
        Static lastSentLongitude As Double

        'send updates to scope
        'no threshold for pan distance and zoom factor
        If lastSentLatitude <> mAdjustedLatitude OrElse _
            lastSentLongitude <> mAdjustedLongitude Then
            If Not mMailSlotMap Is Nothing Then
                ' The map slot is opened and closed around each message. Only the sim slot is
                ' created in CSimulateGpsForm_Load.
                mMailSlotMap.Open()
                mMailSlotMap.SendMessage(String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0:g},{1:g}", mAdjustedLatitude, mAdjustedLongitude))
                mMailSlotMap.Close()
            End If
        End If

        ' The values are recorded whether or not a send happened, including when the map slot
        ' object is Nothing.
        lastSentLatitude = mAdjustedLatitude
        lastSentLongitude = mAdjustedLongitude

    End Sub

    ''' <summary>
    ''' Adds one tick's worth of acceleration to the speed box in the selected unit: 1 m/s² adds 3.6
    ''' km/h, 2.2369 mph or 1.9438 knots per tick. The result is clamped between 0 and the box's
    ''' Maximum. Reaching either limit zeroes the acceleration so speed stops changing.
    ''' </summary>
    Private Sub CalculateSpeedFromAccel()
        Dim speedAddend As Decimal

        Select Case SpeedComboBox.SelectedIndex
                'meters per second squared to km/h/s
            Case 0
                speedAddend = mAccel * 3.6
                'meters per second squared to miles/h/s
            Case 1
                speedAddend = mAccel * 2.2369
                'meters per second squared to knots/s
            Case 2
                speedAddend = mAccel * 1.9438
        End Select

        'update the speed number box with the new speed.  all other updates
        'happen off the number box's value changed event
        If SpeedNumericUpDown.Value + speedAddend >= 0 Then
            If SpeedNumericUpDown.Value + speedAddend <= SpeedNumericUpDown.Maximum Then
                SpeedNumericUpDown.Value = SpeedNumericUpDown.Value + speedAddend
            Else
                SpeedNumericUpDown.Value = SpeedNumericUpDown.Maximum
                'reset accel boxes when the max val is reached (ie. protect from a positive accel)
                AccelNumericUpDown.Value = 0
                AccelTrackBar.Value = 0
            End If
        Else
            SpeedNumericUpDown.Value = 0
            'reset accel boxes if the min val is reached (ie. protect from a negative accel)
            AccelNumericUpDown.Value = 0
            AccelTrackBar.Value = 0
        End If
    End Sub

#End Region

#Region "Structures"

    ''' <summary>
    ''' Splits a signed decimal-degree value into unsigned degrees, minutes and seconds plus a
    ''' hemisphere letter. 37.51 gives IntDegrees 37, DblMinutes 30.6, IntMinutes 30 and DblSeconds
    ''' 36. -0.5 gives 0 degrees, 30 minutes, and S or W.
    ''' </summary>
    Private Structure DMS
        Private mDegrees As Double
        Public Sub New(ByVal Degrees As Double)
            mDegrees = Degrees
        End Sub
        Public ReadOnly Property IntDegrees() As Integer
            Get
                ' Takes the floor of the absolute value, so the sign appears only in the
                ' hemisphere letters: -122.25 gives 122, not -123.
                Return CInt(Math.Floor(Math.Abs(mDegrees)))
            End Get
        End Property
        Public ReadOnly Property DblMinutes() As Double
            Get
                Return (Math.Abs(mDegrees) - IntDegrees) * 60
            End Get
        End Property
        Public ReadOnly Property IntMinutes() As Integer
            Get
                Return CInt(Math.Floor(DblMinutes))
            End Get
        End Property
        Public ReadOnly Property DblSeconds() As Double
            Get
                Return (Math.Abs(mDegrees) - IntDegrees - (IntMinutes / 60)) * 3600
            End Get
        End Property
        Public ReadOnly Property IntSeconds() As Integer
            Get
                Return CInt(Math.Floor(DblSeconds))
            End Get
        End Property
        Public ReadOnly Property LatOrdinal() As Char
            Get
                ' Zero counts as north, and LongOrdinal likewise counts it as east.
                If mDegrees < 0 Then Return "S"c
                Return "N"c
            End Get
        End Property
        Public ReadOnly Property LongOrdinal() As Char
            Get
                If mDegrees < 0 Then Return "W"c
                Return "E"c
            End Get
        End Property
    End Structure

#End Region

End Class
