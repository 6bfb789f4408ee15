' Top-level geofence document: a list of fences plus limit settings that decide how many fence and
' vertex slots a configuration reserves. Load reads XML from a file, stream or reader through
' XmlSerializer. It passes any file whose recorded format version is newer than this build's to
' CVersion.VersionMismatch. Save stamps the current file and assembly versions before writing,
' optionally through CryptStreamWriter. MaxGeofences and MaxVertices turn the limit mode into
' capacities, and the Exceeded checks test 128 fences and 255 vertices in the non-manual modes.
' Vertex figures come from the largest interpolated complex fence.
Option Explicit On

Imports System.IO
Imports System.Xml.Serialization
Imports System.Runtime.Serialization
<DataContract()> _
Public Class CGeofence

	''' <summary>
	''' This is the format version this build writes and the newest it reads without calling
	''' VersionMismatch. The SDK version comes from the executing assembly.
	''' </summary>
	Private Shared mCurrentFileVersion As CVersion = New CVersion(1, 0, 0)
	Private Shared mCurrentSDKVersion As New CVersion(System.Reflection.Assembly.GetExecutingAssembly.GetName.Version)

	Private mFileVersion As New CVersion
	Private mSDKVersion As New CVersion
	Private mFences As New List(Of CFence)

	Private mLimitMode As ELimitMode = ELimitMode.Automatic ' default to automatic size management
	Private mLimitPercent As Integer = 50	' default to a 50% limit increase when automatic
	Private mLimitGeofences As Integer = 0	' default to zero geofences/vertices for manual; the user must specify a non-zero value
	Private mLimitVertices As Integer = 0	' default to zero geofences/vertices for manual; the user must specify a non-zero value

	Public Shared Function Load(ByVal Filename As String) As CGeofence
		Dim xmlStream As FileStream = Nothing
		Try
			xmlStream = New FileStream(Filename, FileMode.Open, FileAccess.Read)
			' The TextReader overload closes the reader it wraps around this stream in its own
			' Finally.
			Load = Load(xmlStream, Filename)
		Finally
			If xmlStream Is Nothing = False Then
				xmlStream.Close()
			End If
		End Try
	End Function

	Public Shared Function Load(ByVal xmlStream As Stream, ByVal Filename As String) As CGeofence
		Return Load(New StreamReader(xmlStream), Filename)
	End Function

	Private Shared Function Load(ByVal Reader As TextReader, ByVal Filename As String) As CGeofence
		Dim Geofence As CGeofence

		Try
			Dim Serializer As New XmlSerializer(GetType(CGeofence))
			' Deserialisation runs the parameterless constructor first, so settings absent from
			' the XML keep the defaults declared above: Automatic mode, 50 percent, and zero
			' manual limits.
			Geofence = CType(Serializer.Deserialize(Reader), CGeofence)

			' Only a strictly newer file version triggers the mismatch call; equal or older files
			' load without it. The SDK version recorded in the file is passed alongside this
			' build's.
			If Geofence.mFileVersion.IsNewerThan(mCurrentFileVersion) Then
				CVersion.VersionMismatch(Filename, Geofence.mSDKVersion, mCurrentSDKVersion)
			End If

			Load = Geofence
		Finally
			If Reader Is Nothing = False Then
				Reader.Close()
			End If
		End Try
	End Function

	Public Sub Save(ByVal Filename As String, Optional ByVal Encrypt As Boolean = False)

		Dim Serializer As New XmlSerializer(GetType(CGeofence))
		Dim Writer As TextWriter = Nothing

		Try
			If Encrypt Then
				Writer = New CryptStreamWriter(Filename)
			Else
				Writer = New StreamWriter(Filename)
			End If

			' Stamping happens just before Serialize so the written file records this build's
			' versions. The instance keeps the new values afterwards, even if the write then
			' fails.
			mFileVersion = mCurrentFileVersion
			mSDKVersion = mCurrentSDKVersion

			Serializer.Serialize(Writer, Me)
		Catch x As Exception
			Throw x
		Finally
			If Writer Is Nothing = False Then
				Writer.Close()
			End If
           End Try
       End Sub

       Public Property FileVersion() As CVersion
           Get
               Return mFileVersion
           End Get
           Set(ByVal value As CVersion)
               mFileVersion = value
           End Set
       End Property

       Public Property SDKVersion() As CVersion
           Get
               Return mSDKVersion
           End Get
           Set(ByVal value As CVersion)
               mSDKVersion = value
           End Set
       End Property

       <DataMember()> _
       Public Property Fences() As List(Of CFence)
           Get
               Return mFences
           End Get
           Set(ByVal value As List(Of CFence))
               mFences = value
           End Set
       End Property

       Public Property LimitMode() As ELimitMode
           Get
               Return mLimitMode
           End Get
           Set(ByVal value As ELimitMode)
               mLimitMode = value
           End Set
       End Property

       Public Property LimitPercent() As Integer
           Get
               Return mLimitPercent
           End Get
           Set(ByVal value As Integer)
               mLimitPercent = value
           End Set
       End Property

       Public Property LimitGeofences() As Integer
           Get
               Return mLimitGeofences
           End Get
           Set(ByVal value As Integer)
               mLimitGeofences = value
           End Set
       End Property

       Public Property LimitVertices() As Integer
           Get
               Return mLimitVertices
           End Get
           Set(ByVal value As Integer)
               mLimitVertices = value
           End Set
       End Property

       ''' <summary>
       ''' Returns the number of fence slots to reserve. Minimum gives exactly the current count.
       ''' Automatic grows the count by LimitPercent, rounds it with CInt and clamps it to 16..128;
       ''' VB's / is floating division, so 50/100 is 0.5. Example: 10 fences at 50% gives 15, which
       ''' is raised to 16; 100 fences gives 150, which is cut to 128. Manual returns LimitGeofences
       ''' as set, 0 by default. Any other mode value returns 0.
       ''' </summary>
       Public Function MaxGeofences() As Integer
           Select Case mLimitMode
               Case ELimitMode.Minimum
                   Return mFences.Count
               Case ELimitMode.Automatic
                   Return Math.Max(Math.Min(CInt(mFences.Count * (1 + mLimitPercent / 100)), 128), 16)
               Case ELimitMode.Manual
                   Return mLimitGeofences
           End Select

           Return 0
       End Function

       ''' <summary>
       ''' Minimum and Automatic share the 128 ceiling that MaxGeofences clamps to. Manual compares
       ''' against the user's own limit, so with the default 0 a single fence already exceeds it.
       ''' </summary>
       Public Function MaxGeofencesExceeded() As Boolean
           Select Case mLimitMode
               Case ELimitMode.Minimum
                   Return mFences.Count > 128
               Case ELimitMode.Automatic
                   Return mFences.Count > 128
               Case ELimitMode.Manual
                   Return mFences.Count > mLimitGeofences
           End Select

           Return False
       End Function

       ''' <summary>
       ''' Uses the same scheme as MaxGeofences, with a 32..255 clamp. Example: a largest complex
       ''' fence of 30 interpolated vertices at 50% gives 45; 200 gives 300, which is cut to 255.
       ''' Any other mode falls back to the bare count.
       ''' </summary>
       Public Function MaxVertices() As Integer
           Select Case mLimitMode
               Case ELimitMode.Minimum
                   Return VerticesCount()
               Case ELimitMode.Automatic
                   Return Math.Max(Math.Min(CInt(VerticesCount() * (1 + mLimitPercent / 100)), 255), 32)
               Case ELimitMode.Manual
                   Return mLimitVertices
           End Select

           Return VerticesCount()
       End Function

       ''' <summary>
       ''' 255 is the ceiling in both non-manual modes, matching the clamp in MaxVertices.
       ''' </summary>
       Public Function MaxVerticesExceeded() As Boolean
           Select Case mLimitMode
               Case ELimitMode.Minimum
                   Return VerticesCount() > 255
               Case ELimitMode.Automatic
                   Return VerticesCount() > 255
               Case ELimitMode.Manual
                   Return VerticesCount() > mLimitVertices
           End Select

           Return False
       End Function

       Public Function GeofenceCount() As Integer
           Return mFences.Count
       End Function

       ''' <summary>
       ''' Returns the largest single-fence count, not a sum. Only CComplexFence entries count,
       ''' measured by their interpolated vertex lists, and simple fences contribute nothing. An
       ''' empty list, or one holding only simple fences, gives 0.
       ''' </summary>
       Public Function VerticesCount() As Integer
           Dim MaxGeofenceVerticesCount As Integer
           Dim GeofenceVerticesCount As Integer
           Dim ComplexFence As CComplexFence

           ' starting with zero vertices, find the greatest
           ' vertices count among the entries in the list
           MaxGeofenceVerticesCount = 0
           For Each Fence As CFence In mFences
               If TypeOf Fence Is CComplexFence Then
                   ComplexFence = CType(Fence, CComplexFence)
                   GeofenceVerticesCount = ComplexFence.ToInterpolatedVertices.Count

                   ' we've found a geofence with more vertices than we thought;
                   ' update the recorded maximum-vertices value to that of the
                   ' new geofence
                   If GeofenceVerticesCount > MaxGeofenceVerticesCount Then
                       MaxGeofenceVerticesCount = GeofenceVerticesCount
                   End If
               End If
           Next

           Return MaxGeofenceVerticesCount
       End Function

       ''' <summary>
       ''' Returns True when no CComplexFence is present, including for an empty list; the first
       ''' complex fence found ends the scan.
       ''' </summary>
       Public Function BackwardCompatible() As Boolean
           For Each Fence As CFence In mFences
               If TypeOf Fence Is CComplexFence Then
                   Return False
               End If
           Next

           Return True
       End Function
   End Class
