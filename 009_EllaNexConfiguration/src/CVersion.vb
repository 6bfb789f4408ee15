' Holds a major, minor and build number and compares versions by building System.Version values
' whose revision is always 0. VersionMismatch shows a warning dialog naming a file's version and
' the installed one.
Imports System.IO
Imports System.Windows.Forms

Public Class CVersion
	Private mMajor As Integer
	Private mMinor As Integer
	Private mBuild As Integer

	Public Sub New()
	End Sub
	''' <summary>
	''' A Version created with only major and minor has Build -1, which GetVersion then rejects
	''' because Version does not accept negative parts.
	''' </summary>
	Public Sub New(ByVal MyVersion As Version)
		mMajor = MyVersion.Major
		mMinor = MyVersion.Minor
		mBuild = MyVersion.Build
	End Sub
	Public Sub New(ByVal Major As Integer, ByVal Minor As Integer, ByVal Build As Integer)
		mMajor = Major
		mMinor = Minor
		mBuild = Build
	End Sub

	Public Function GetVersion() As Version
		Return New Version(mMajor, mMinor, mBuild, 0)
	End Function

	''' <summary>
	''' Compares major, then minor, then build, so 1.2.10 is newer than 1.2.9 and an equal version
	''' is not newer.
	''' </summary>
	Public Function IsNewerThan(ByVal OtherVersion As CVersion) As Boolean
		Return IsNewerThanVersion(OtherVersion.GetVersion)
	End Function
	Private Function IsNewerThanVersion(ByVal OtherVersion As Version) As Boolean
		Return GetVersion.CompareTo(OtherVersion) > 0
	End Function

	Public Overrides Function ToString() As String
		Return GetVersion.ToString
	End Function

	Public Property Major() As Integer
		Get
			Return mMajor
		End Get
		Set(ByVal Value As Integer)
			mMajor = Value
		End Set
	End Property

	Public Property Minor() As Integer
		Get
			Return mMinor
		End Get
		Set(ByVal Value As Integer)
			mMinor = Value
		End Set
	End Property

	Public Property Build() As Integer
		Get
			Return mBuild
		End Get
		Set(ByVal Value As Integer)
			mBuild = Value
		End Set
	End Property

	Public Shared Sub VersionMismatch(ByVal Filename As String, ByVal FileVersion As CVersion, ByVal SDKVersion As CVersion)
		' ChrW(13) breaks the message into lines, with a blank line before the two version lines.
		MessageBox.Show(String.Format("This file was created using newer software." & ChrW(13) & _
				"Please update to the latest version of the" & ChrW(13) & _
				"EllaNex Developer's Toolkit." & ChrW(13) & ChrW(13) & _
				"{0} version: {1}" & ChrW(13) & _
				"Installed version: {2}", Path.GetFileName(Filename), FileVersion.ToString, SDKVersion.ToString), _
				"Version Mismatch", MessageBoxButtons.OK, MessageBoxIcon.Warning)
	End Sub
End Class
