' Property-grid editors that let a user set a numeric value bit by bit in a modal checked-list
' dialog. When the grid asks for an edit style it gets Modal, and it then calls EditValue, which
' makes sure an editor service is present and passes the value to the ByRef overload. That
' overload builds a CBitEditorForm with an "(All)" entry followed by one entry per bit, loads the
' current value, and writes the form's value back only on OK. The base class shows either bit
' numbers or supplied titles, and each small subclass below fixes the count, titles, offset and
' column width for one parameter.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Public Class CBitEditor
	Inherits UITypeEditor

	''' <summary>
	''' Filled on each EditValue call. It only decides whether the dialog opens; the dialog itself
	''' is shown with the form's own ShowDialog.
	''' </summary>
	Private service As IWindowsFormsEditorService

	''' <summary>
	''' How many numbered entries to list. It is read only when no titles were given; with titles,
	''' the list length comes from the title array.
	''' </summary>
	Private mNumberOfBits As Integer
	Private mFormTitle As String
	Private mGroupTitle As String
	''' <summary>
	''' Added to each displayed bit number only. It never shifts which bit of the value an entry
	''' controls.
	''' </summary>
	Private mOffset As Integer
	''' <summary>
	''' Nothing selects numbered mode in the ByRef EditValue. Otherwise each element becomes one
	''' list entry, in order, starting at bit 0.
	''' </summary>
	Private mBitTitles() As String
	''' <summary>
	''' Used only in titled mode. Zero or less leaves the list single-column; a positive width
	''' switches it to multi-column with that width.
	''' </summary>
	Private mColumnWidth As Integer


	''' <summary>
	''' Numbered-mode constructor. mBitTitles stays Nothing and mColumnWidth stays 0, so the list
	''' always shows plain numbers in 40-pixel columns.
	''' </summary>
	Public Sub New(ByVal NumberOfBits As Integer, ByVal FormTitle As String, ByVal GroupTitle As String, Optional ByVal Offset As Integer = 0)
		mNumberOfBits = NumberOfBits
		mFormTitle = FormTitle
		mGroupTitle = GroupTitle
		mOffset = Offset
	End Sub

	''' <summary>
	''' Titled-mode constructor. mOffset keeps its default of 0 and is not read in this mode,
	''' because titles replace the generated numbers.
	''' </summary>
	Public Sub New(ByVal NumberOfBits As Integer, ByVal FormTitle As String, ByVal GroupTitle As String, ByVal BitTitles() As String, Optional ByVal ColumnWidth As Integer = 0)
		mNumberOfBits = NumberOfBits
		mFormTitle = FormTitle
		mGroupTitle = GroupTitle
		mBitTitles = BitTitles
		mColumnWidth = ColumnWidth
	End Sub

	''' <summary>
	''' Entry point the property grid calls once the Modal style is reported. It returns the value
	''' passed in when there is no context, instance or provider, or when the dialog is cancelled.
	''' Otherwise it returns the form's result.
	''' </summary>
	Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

		' Design-time calls can arrive without a context or an instance. Returning the value
		' unchanged in that case keeps the property as it was.
		If context Is Nothing OrElse context.Instance Is Nothing OrElse provider Is Nothing Then
			Return value
		End If

		service = DirectCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)

		If service IsNot Nothing Then
			' The ByVal parameter is passed to a ByRef parameter, so the overload overwrites this
			' local when the user presses OK. The Return below then hands the new value to the
			' grid.
			EditValue(value)
		End If


		' Return the new value to the property grid if you picked a new one.
		' This value is shown in the property grid and passed to the
		' PropertyValueChanged Event. It is also what you get for objproperty.value afterwards.
		'
		' Just return the current value if the user canceled the dialog.

		Return value

	End Function


	''' <summary>
	''' This method is a helper method to open the bit editor and obtain a value.
	''' </summary>
	''' <param name="value"></param>
	''' <remarks></remarks>
	Public Overloads Sub EditValue(ByRef value As Object)
           ' Using disposes the form even if building the list or showing the dialog throws. The
           ' Value read after OK still happens while the form is alive.
           Using BitEditorForm As New CBitEditorForm
           BitEditorForm.Text = mFormTitle
		BitEditorForm.BitEditorGroupBox.Text = mGroupTitle

		' Add the checked list box items
		BitEditorForm.BitsCheckedListBox.Items.Add("(All)")
		' The form's Value property maps list entry i+1 to bit i and uses Items.Count - 1 bits.
		' Whichever branch runs therefore sets the bit width that is read and written, not just
		' the labels.
		If mBitTitles Is Nothing Then

			' Add bit numbers
			BitEditorForm.BitsCheckedListBox.MultiColumn = True
			' Fixed width for short numeric labels such as "191". Numbered mode ignores
			' mColumnWidth.
			BitEditorForm.BitsCheckedListBox.ColumnWidth = 40
			' With 64 bits and an offset of 128, the entries read "128" through "191". Entry "128"
			' still toggles bit 0 of the value.
			For i As Integer = 0 To mNumberOfBits - 1
				' Entries are added after "(All)", so item indexes here are the bit number plus
				' one. This is the layout the form's Value getter and setter expect.
				BitEditorForm.BitsCheckedListBox.Items.Add((i + mOffset).ToString)
			Next

		Else

			' Long titles read better in one column, so multi-column is opt-in here. In numbered
			' mode it is always on.
			If mColumnWidth > 0 Then
				BitEditorForm.BitsCheckedListBox.MultiColumn = True
				BitEditorForm.BitsCheckedListBox.ColumnWidth = mColumnWidth
			End If

			' Add bit titles
			For Each lTitle As String In mBitTitles
				' The title's position in the array is its bit number. Titles that include their
				' own hex code only line up when the array is listed in bit order from 0.
				BitEditorForm.BitsCheckedListBox.Items.Add(lTitle)
			Next
		End If

		' The Object value is converted to the form's ULong property and spread over the
		' checkboxes, lowest bit first. Each checkbox change raises ItemCheck, so the "(All)"
		' entry ends up checked, unchecked or indeterminate to match.
		BitEditorForm.Value = value
           ' On Cancel the ByRef value is left untouched, so the caller returns the original.
           If BitEditorForm.ShowDialog() = DialogResult.OK Then
               value = BitEditorForm.Value
           End If
           End Using
       End Sub

       ''' <summary>
       ''' Modal makes the grid show an ellipsis button that triggers EditValue. Without a context
       ''' or instance, the base style is used and no dialog is offered.
       ''' </summary>
       Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
           If context Is Nothing OrElse context.Instance Is Nothing Then
               Return MyBase.GetEditStyle(context)
           Else
               Return UITypeEditorEditStyle.Modal
           End If

       End Function

   End Class

#Region "Message Sub-Class Bit Editors"

   ''' <summary>
   ''' Numbered mode with no offset: entries "0" to "63" map straight to bits 0 to 63.
   ''' </summary>
   Public Class x003d_AlarmNotifyBitEditor
       Inherits CBitEditor
       Public Sub New()
           MyBase.New(64, "03D AlarmNotify", "Alarms 00-63")
       End Sub
   End Class

   ''' <summary>
   ''' Same layout as the alarm editor, for timers 0 to 63.
   ''' </summary>
   Public Class x003e_TimerNotifyBitEditor
       Inherits CBitEditor
       Public Sub New()
           MyBase.New(64, "03E TimerNotify", "Timers 00-63")
       End Sub
   End Class

   ''' <summary>
   ''' First of four action editors. Offset 0, so labels equal bit numbers.
   ''' </summary>
   Public Class x004f_ActionNotify1BitEditor
       Inherits CBitEditor
       Public Sub New()
           MyBase.New(64, "04F ActionNotify1", "Actions 00-63")
       End Sub
   End Class

   ''' <summary>
   ''' Offset 64 shifts only the labels. Entry "64" is bit 0 of this value and "127" is bit 63.
   ''' </summary>
   Public Class x003f_ActionNotify2BitEditor
       Inherits CBitEditor
       Public Sub New()
           MyBase.New(64, "03F ActionNotify2", "Actions 64-127", 64)
       End Sub
   End Class

   ''' <summary>
   ''' Labels run from 128 to 191 over bits 0 to 63 of this value.
   ''' </summary>
   Public Class x02c0_ActionNotify3BitEditor
       Inherits CBitEditor
       Public Sub New()
           MyBase.New(64, "2C0 ActionNotify3", "Actions 128-191", 128)
       End Sub
   End Class

   ''' <summary>
   ''' Labels run from 192 to 255 over bits 0 to 63 of this value.
   ''' </summary>
   Public Class x02c1_ActionNotify4BitEditor
       Inherits CBitEditor
       Public Sub New()
           MyBase.New(64, "2C1 ActionNotify4", "Actions 192-255", 192)
       End Sub
   End Class

   Public Class x004e_TimerAlarmNotifyBitEditor
       Inherits CBitEditor
       ''' <summary>
       ''' Indexes 0 to 15 are timers and 16 to 31 are alarms. For example, "Alarm 00" toggles bit
       ''' 16 of the value.
       ''' </summary>
       Private Shared mBitTitles() As String = {"Timer 00", "Timer 01", "Timer 02", "Timer 03", "Timer 04", "Timer 05", "Timer 06", "Timer 07", "Timer 08", "Timer 09", _
                                                "Timer 10", "Timer 11", "Timer 12", "Timer 13", "Timer 14", "Timer 15", "Alarm 00", "Alarm 01", "Alarm 02", "Alarm 03", _
                                                "Alarm 04", "Alarm 05", "Alarm 06", "Alarm 07", "Alarm 08", "Alarm 09", "Alarm 10", "Alarm 11", "Alarm 12", "Alarm 13", _
                                                "Alarm 14", "Alarm 15"}
       Public Sub New()
           ' Width 80 puts the 32 short titles in several columns instead of one long list.
           MyBase.New(32, "04E TimersAlarmsNotify", "Timers and Alarms", mBitTitles, 80)
       End Sub
   End Class

   Public Class x0045_AutoNotification0BitEditor
       Inherits CBitEditor

       ''' <summary>
       ''' Each title's hex prefix equals its array index. For example, "0A Battery" sits at index
       ''' 10 and so toggles bit 10.
       ''' </summary>
       Private Shared mBitTitles() As String = {"00 Software versions", _
                                                "01 Reset", _
                                                "02 Hardware versions", _
                                                "03 Low power mode enter", _
                                                "04 Low power mode exit", _
                                                "05 Reserved", _
                                                "06 Reserved", _
                                                "07 Reserved", _
                                                "08 Self test", _
                                                "09 RF block", _
                                                "0A Battery", _
                                                "0B Internal temperature", _
                                                "0C Power map", _
                                                "0D BAC upgrade", _
                                                "0E Reserved", _
                                                "0F Reserved", _
                                                "10 Receiver", _
                                                "11 Transmitter", _
                                                "12 Reserved", _
                                                "13 Configuration database", _
                                                "14 SNR", _
                                                "15 Satellite tracking", _
                                                "16 Operation mode", _
                                                "17 Flash disk", _
                                                "18 Action", _
                                                "19 Alarm", _
                                                "1A Timer", _
                                                "1B Geofence", _
                                                "1C Flex fragment", _
                                                "1D Flex message", _
                                                "1E ACST", _
                                                "1F BAC application"}


       Public Sub New()
           ' No column width is passed, so the titles appear in a single column.
           MyBase.New(32, "045 AutoNotification0", "Status Messages", mBitTitles)
       End Sub
   End Class

Public Class x0046_AutoNotification1BitEditor
	Inherits CBitEditor

	''' <summary>
	''' The prefixes continue from the previous editor's range, but list positions restart at 0. "20
	''' System time" is bit 0 of this parameter and "3F Reserved" is bit 31.
	''' </summary>
	Private Shared mBitTitles() As String = {"20 System time", _
											 "21 Traffic channel not found", _
											 "22 Traffic control message", _
											 "23 Rx message complete", _
											 "24 Tx message complete", _
											 "25 Tx frame missed", _
											 "26 Good codeword", _
											 "27 Recoverable codeword", _
											 "28 Unrecoverable codeword", _
											 "29 Unique word", _
											 "2A Return to bulletin board", _
											 "2B Transmit barred", _
											 "2C LES ack received", _
											 "2D Reserved", _
											 "2E Poll message received", _
											 "2F Poll message assembled", _
											 "30 Upgrade manager", _
											 "31 Expansion module", _
											 "32 Rx message state", _
											 "33 Tx message state", _
											 "34 Rx message failure", _
											 "35 LED", _
											 "36 Alternate satellite", _
											 "37 Warning", _
											 "38 Reserved", _
											 "39 Tx message in progress", _
											 "3A GTM", _
											 "3B GPRS", _
											 "3C GPRS signal", _
											 "3D IsatM2M return capacity", _
											 "3E Reserved", _
											 "3F Reserved"}


	Public Sub New()
		MyBase.New(32, "046 AutoNotification1", "Status Messages", mBitTitles)
	End Sub
End Class


Public Class x0323_BACNotificationBitEditor
	Inherits CBitEditor

	''' <summary>
	''' This list covers prefixes 00 to 3F in one array. Each prefix matches its index, so "35 LED"
	''' toggles bit 53.
	''' </summary>
	Private Shared mBitTitles() As String = {"00 Software versions", _
										   "01 Reset", _
										   "02 Hardware versions", _
										   "03 Low power mode enter", _
										   "04 Low power mode exit", _
										   "05 Reserved", _
										   "06 Reserved", _
										   "07 Reserved", _
										   "08 Self test", _
										   "09 RF block", _
										   "0A Battery", _
										   "0B Internal temperature", _
										   "0C Power map", _
										   "0D BAC upgrade", _
										   "0E Reserved", _
										   "0F Reserved", _
										   "10 Receiver", _
										   "11 Transmitter", _
										   "12 Reserved", _
										   "13 Configuration database", _
										   "14 SNR", _
										   "15 Satellite tracking", _
										   "16 Operation mode", _
										   "17 Flash disk", _
										   "18 Action", _
										   "19 Alarm", _
										   "1A Timer", _
										   "1B Geofence", _
										   "1C Flex fragment", _
										   "1D Flex message", _
										   "1E ACST", _
										   "1F BAC application", _
										   "20 System time", _
										   "21 Traffic channel not found", _
										   "22 Traffic control message", _
										   "23 Rx message complete", _
										   "24 Tx message complete", _
										   "25 Tx frame missed", _
										   "26 Good codeword", _
										   "27 Recoverable codeword", _
										   "28 Unrecoverable codeword", _
										   "29 Unique word", _
										   "2A Return to bulletin board", _
										   "2B Transmit barred", _
										   "2C LES ack received", _
										   "2D Reserved", _
										   "2E Poll message received", _
										   "2F Poll message assembled", _
										   "30 Upgrade manager", _
										   "31 Expansion module", _
										   "32 Rx message state", _
										   "33 Tx message state", _
										   "34 Rx message failure", _
										   "35 LED", _
										   "36 Alternate satellite", _
										   "37 Warning", _
										   "38 Reserved", _
										   "39 Tx message in progress", _
										   "3A GTM", _
										   "3B GPRS", _
										   "3C GPRS signal", _
										   "3D IsatM2M return capacity", _
										   "3E Reserved", _
										   "3F Reserved"}

	Public Sub New()
		MyBase.New(32, "323 BAC Notification", "Status Messages", mBitTitles)
	End Sub
End Class

   ''' <summary>
   ''' Shared base for the status-log enable, prohibit and upload editors, which differ only in
   ''' their form title. The titles are public and shared, so every instance uses the same array.
   ''' </summary>
   Public Class StatusLogBitEditor
       Inherits CBitEditor

       ''' <summary>
       ''' 64 titles with hex prefixes equal to their index, one for each of the 64 bits passed to
       ''' the base constructor below.
       ''' </summary>
       Public Shared mBitTitles() As String = {"00 Software versions", _
                                                "01 Reset", _
                                                "02 Hardware versions", _
                                                "03 Low power mode enter", _
                                                "04 Low power mode exit", _
                                                "05 Reserved", _
                                                "06 Reserved", _
                                                "07 Reserved", _
                                                "08 Self test", _
                                                "09 RF block", _
                                                "0A Battery", _
                                                "0B Internal temperature", _
                                                "0C Power map", _
                                                "0D BAC upgrade", _
                                                "0E Reserved", _
                                                "0F Reserved", _
                                                "10 Receiver", _
                                                "11 Transmitter", _
                                                "12 Reserved", _
                                                "13 Configuration database", _
                                                "14 SNR", _
                                                "15 Satellite tracking", _
                                                "16 Operation mode", _
                                                "17 Flash disk", _
                                                "18 Action", _
                                                "19 Alarm", _
                                                "1A Timer", _
                                                "1B Geofence", _
                                                "1C Flex fragment", _
                                                "1D Flex message", _
                                                "1E ACST", _
                                                "1F BAC application", _
                                                "20 System time", _
                                                "21 Traffic channel not found", _
                                                "22 Traffic control message", _
                                                "23 Rx message complete", _
                                                "24 Tx message complete", _
                                                "25 Tx frame missed", _
                                                "26 Good codeword", _
                                                "27 Recoverable codeword", _
                                                "28 Unrecoverable codeword", _
                                                "29 Unique word", _
                                                "2A Return to bulletin board", _
                                                "2B Transmit barred", _
                                                "2C LES ack received", _
                                                "2D Reserved", _
                                                "2E Poll message received", _
                                                "2F Poll message assembled", _
                                                "30 Upgrade manager", _
                                                "31 Expansion module", _
                                                "32 Rx message state", _
                                                "33 Tx message state", _
                                                "34 Rx message failure", _
                                                "35 LED", _
                                                "36 Alternate satellite", _
                                                "37 Warning", _
                                                "38 Reserved", _
                                                "39 Tx message in progress", _
                                                "3A GTM", _
                                                "3B GPRS", _
                                                "3C GPRS signal", _
                                                "3D IsatM2M return capacity", _
                                                "3E Reserved", _
                                                "3F Reserved"}
       ''' <summary>
       ''' The caller supplies only the form title. The bit count, group caption and titles are
       ''' fixed here.
       ''' </summary>
       Public Sub New(ByVal Title As String)
           MyBase.New(64, Title, "Status Messages", mBitTitles)
       End Sub
   End Class

   ''' <summary>
   ''' Form title only. Layout and titles come from StatusLogBitEditor.
   ''' </summary>
   Public Class x0100_StatusLogEnableBitEditor
       Inherits StatusLogBitEditor
       Public Sub New()
           MyBase.New("100 StatusLogEnable")
       End Sub
   End Class

   ''' <summary>
   ''' Same layout as the enable editor, under a different form title.
   ''' </summary>
   Public Class x0102_StatusLogProhibitBitEditor
       Inherits StatusLogBitEditor
       Public Sub New()
           MyBase.New("102 StatusLogProhibit")
       End Sub
   End Class


   ''' <summary>
   ''' Shared base for the error-log enable, prohibit and upload editors, built the same way as
   ''' StatusLogBitEditor but with error titles.
   ''' </summary>
   Public Class ErrorLogBitEditor
       Inherits CBitEditor

       ''' <summary>
       ''' Prefixes equal indexes here too. For example, "11 Fatal software" is at index 17 and
       ''' toggles bit 17.
       ''' </summary>
       Public Shared mBitTitles() As String = {"00 Reserved", _
                                               "01 Data link", _
                                               "02 Invalid message class", _
                                               "03 Invalid message type", _
                                               "04 Invalid message size", _
                                               "05 Invalid parameter", _
                                               "06 Parameters conflict", _
                                               "07 Reserved", _
                                               "08 Access denied", _
                                               "09 Not ready", _
                                               "0A Reserved", _
                                               "0B Message database", _
                                               "0C Parameter database", _
                                               "0D Minor software", _
                                               "0E DSP", _
                                               "0F Reserved", _
                                               "10 Flash programming", _
                                               "11 Fatal software", _
                                               "12 Bad config parameter", _
                                               "13 Feature blocked", _
                                               "14 Feature disabled", _
                                               "15 Invalid config value", _
                                               "16 Wait for response", _
                                               "17 Reserved", _
                                               "18 System time correction", _
                                               "19 Reserved", _
                                               "1A Reserved", _
                                               "1B Geofence", _
                                               "1C System", _
                                               "1D Reserved", _
                                               "1E Reserved", _
                                               "1F GTM", _
                                               "20 Fdisk large file access", _
                                               "21 Fdisk large file data", _
                                               "22 Reserved", _
                                               "23 Expansion module", _
                                               "24 Reserved", _
                                               "25 Reserved", _
                                               "26 Reserved", _
                                               "27 Reserved", _
                                               "28 Reserved", _
                                               "29 Reserved", _
                                               "2A Reserved", _
                                               "2B Reserved", _
                                               "2C Reserved", _
                                               "2D Reserved", _
                                               "2E Reserved", _
                                               "2F Reserved", _
                                               "30 Reserved", _
                                               "31 Reserved", _
                                               "32 Reserved", _
                                               "33 Reserved", _
                                               "34 Reserved", _
                                               "35 Reserved", _
                                               "36 Reserved", _
                                               "37 Reserved", _
                                               "38 Reserved", _
                                               "39 Reserved", _
                                               "3A Reserved", _
                                               "3B Reserved", _
                                               "3C Reserved", _
                                               "3D Reserved", _
                                               "3E Reserved", _
                                               "3F Reserved"}
       ''' <summary>
       ''' 64 bits, one for each title, under the "Error Messages" group caption.
       ''' </summary>
       Public Sub New(ByVal Title As String)
           MyBase.New(64, Title, "Error Messages", mBitTitles)
       End Sub
   End Class

   ''' <summary>
   ''' Form title only. Layout and titles come from ErrorLogBitEditor.
   ''' </summary>
   Public Class x0104_ErrorLogEnableBitEditor
       Inherits ErrorLogBitEditor
       Public Sub New()
           MyBase.New("104 ErrorLogEnable")
       End Sub
   End Class

   ''' <summary>
   ''' Same layout as the enable editor, under a different form title.
   ''' </summary>
   Public Class x0106_ErrorLogProhibitBitEditor
       Inherits ErrorLogBitEditor
       Public Sub New()
           MyBase.New("106 ErrorLogProhibit")
       End Sub
   End Class


''' <summary>
''' Reuses the status-log titles for the upload parameter.
''' </summary>
Public Class x0108_StatusLogUploadBitEditor
	Inherits StatusLogBitEditor
	Public Sub New()
		MyBase.New("108 StatusLogUpload")
       End Sub


   End Class

''' <summary>
''' Reuses the error-log titles for the upload parameter.
''' </summary>
Public Class x010A_ErrorLogUploadBitEditor
	Inherits ErrorLogBitEditor
	Public Sub New()
		MyBase.New("10A ErrorLogUpload")
       End Sub
   End Class

   Public Class x010C_PollLogUploadBitEditor
       Inherits CBitEditor

       ''' <summary>
       ''' Positions without a poll name are listed as "Reserved" so later names stay on their bits.
       ''' For example, "Poll 10" is index 16 and "Poll 2A" is index 42, matching their hex numbers.
       ''' </summary>
       Public Shared mBitTitles() As String = {"Poll 0", "Poll 1", "Reserved", "Poll 3", "Reserved", _
                                               "Reserved", "Reserved", "Poll 7", "Poll 8", "Poll 9", _
                                               "Poll A", "Poll B", "Poll C", "Poll D", "Poll E", _
                                               "Reserved", "Poll 10", "Poll 11", "Poll 12", "Poll 13", _
                                               "Poll 14", "Poll 15", "Reserved", "Reserved", "Reserved", _
                                               "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", _
                                               "Reserved", "Reserved", "Poll 20", "Poll 21", "Poll 22", _
                                               "Poll 23", "Poll 24", "Poll 25", "Poll 26", "Poll 27", _
                                               "Poll 28", "Poll 29", "Poll 2A", "Poll 2B", "Poll 2C", _
                                               "Poll 2D", "Poll 2E", "Poll 2F", "Poll 30", "Poll 31", _
                                               "Poll 32", "Poll 33", "Poll 34", "Poll 35", "Poll 36", _
                                               "Poll 37", "Poll 38", "Poll 39", "Poll 3A", "Poll 3B", _
                                               "Poll 3C", "Poll 3D", "Poll 3E", "Poll 3F"}

       Public Sub New()
           ' 64 bits at width 80, so the short poll titles flow into several columns.
           MyBase.New(64, "10C PollLogUpload", "Poll Reports", mBitTitles, 80)
       End Sub

   End Class

Public Class x00e7_SatelliteProhibitBitEditor
	Inherits CBitEditor
	''' <summary>
	''' Labels are not bit numbers: bit 0 is titled "17 (AORW)" and bit 15 is titled "32", so bit i
	''' carries the label i + 17.
	''' </summary>
	Protected Shared mBitTitles() As String = {"17 (AORW)", "18 (AORE)", "19 (IOR)", "20 (POR)", "21 (PACC)", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32"}


	Public Sub New()
		' 16 bits with a wider 100-pixel column to fit the names in brackets.
		MyBase.New(16, "0E7 SatProhibit", "Prohibit satellites with UW", mBitTitles, 100)
	End Sub

End Class

''' <summary>
''' Abstract holder for the shared data-log titles. It adds nothing but a pass-through constructor,
''' so its subclasses choose the bit count and captions.
''' </summary>
Public MustInherit Class DataLogBitEditor
	Inherits CBitEditor

	''' <summary>
	''' Index order is bit order: "Reserved" is bit 0, "Time" is bit 2 and "Terminal Error" is bit
	''' 20.
	''' </summary>
	Public Shared mBitTitles() As String = {"Reserved", "Reset", "Time", "Reserved", "Reserved", "Reserved", "Reserved", "User", "Reserved", _
											"Poll Category 1", "Poll Category 2", "Poll Category 3", "Poll Category 4", _
											"Terminal Status", "Running Diagnostic Counters", "Per Wakeup Diagnostic Counters", _
											"Hourly Diagnostic Counters", "Daily Diagnostic Counters", _
											"Low Power Entry", "Low Power Exit", "Terminal Error"}

	''' <summary>
	''' Forwards every argument unchanged to the titled-mode base constructor.
	''' </summary>
	Public Sub New(ByVal NumberOfBits As Integer, ByVal FormTitle As String, ByVal GroupTitle As String, ByVal BitTitles() As String, Optional ByVal ColumnWidth As Integer = 0)
		MyBase.New(NumberOfBits, FormTitle, GroupTitle, BitTitles, ColumnWidth)
	End Sub

End Class


Public Class x005b_DataLogUploadBitEditor
	Inherits DataLogBitEditor
	Public Sub New()
		' Passes the shared data-log titles. The list, and so the bits the form handles, follow
		' that array's length.
		MyBase.New(32, "05B DataLogUpload", "GPRS upload of data log", DataLogBitEditor.mBitTitles)
	End Sub
End Class

Public Class x005d_DataLogRecordBitEditor
	Inherits DataLogBitEditor
	Public Sub New()
		' Same titles and bit count as the upload editor, under its own captions.
		MyBase.New(32, "05D DataLogRecord", "Record to data log", DataLogBitEditor.mBitTitles)
	End Sub
End Class

Public Class CurfewScheduleBitEditor
	Inherits CBitEditor
	''' <summary>
	''' 48 half-hour slots, where bit n covers the 30 minutes starting at 30·n minutes past
	''' midnight. For example, bit 20 is "10:00:00 -&gt; 10:29:59".
	''' </summary>
	Protected Shared mBitTitles() As String = {"00:00:00 -> 00:29:59", _
											   "00:30:00 -> 00:59:59", _
											   "01:00:00 -> 01:29:59", _
											   "01:30:00 -> 01:59:59", _
											   "02:00:00 -> 02:29:59", _
											   "02:30:00 -> 02:59:59", _
											   "03:00:00 -> 03:29:59", _
											   "03:30:00 -> 03:59:59", _
											   "04:00:00 -> 04:29:59", _
											   "04:30:00 -> 04:59:59", _
											   "05:00:00 -> 05:29:59", _
											   "05:30:00 -> 05:59:59", _
											   "06:00:00 -> 06:29:59", _
											   "06:30:00 -> 06:59:59", _
											   "07:00:00 -> 07:29:59", _
											   "07:30:00 -> 07:59:59", _
											   "08:00:00 -> 08:29:59", _
											   "08:30:00 -> 08:59:59", _
											   "09:00:00 -> 09:29:59", _
											   "09:30:00 -> 09:59:59", _
											   "10:00:00 -> 10:29:59", _
											   "10:30:00 -> 10:59:59", _
											   "11:00:00 -> 11:29:59", _
											   "11:30:00 -> 11:59:59", _
											   "12:00:00 -> 12:29:59", _
											   "12:30:00 -> 12:59:59", _
											   "13:00:00 -> 13:29:59", _
											   "13:30:00 -> 13:59:59", _
											   "14:00:00 -> 14:29:59", _
											   "14:30:00 -> 14:59:59", _
											   "15:00:00 -> 15:29:59", _
											   "15:30:00 -> 15:59:59", _
											   "16:00:00 -> 16:29:59", _
											   "16:30:00 -> 16:59:59", _
											   "17:00:00 -> 17:29:59", _
											   "17:30:00 -> 17:59:59", _
											   "18:00:00 -> 18:29:59", _
											   "18:30:00 -> 18:59:59", _
											   "19:00:00 -> 19:29:59", _
											   "19:30:00 -> 19:59:59", _
											   "20:00:00 -> 20:29:59", _
											   "20:30:00 -> 20:59:59", _
											   "21:00:00 -> 21:29:59", _
											   "21:30:00 -> 21:59:59", _
											   "22:00:00 -> 22:29:59", _
											   "22:30:00 -> 22:59:59", _
											   "23:00:00 -> 23:29:59", _
											   "23:30:00 -> 23:59:59"}


       Public Sub New(ByVal Title As String)
           ' 48 bits fit within the form's ULong value. Without a column width the slots appear in
           ' a single column.
           MyBase.New(48, Title, "Curfew Schedule", mBitTitles)
	End Sub

End Class


''' <summary>
''' The day name appears only in the form title. The slot layout is the same for every day.
''' </summary>
Public Class x01f0_CurfewSchedule0BitEditor
	Inherits CurfewScheduleBitEditor
	Public Sub New()
		MyBase.New("1F0 CurfewSchedule0 (Sunday)")
	End Sub
End Class

''' <summary>
''' Monday schedule; same 48 slots as every other day.
''' </summary>
Public Class x01f1_CurfewSchedule1BitEditor
	Inherits CurfewScheduleBitEditor
	Public Sub New()
		MyBase.New("1F1 CurfewSchedule1 (Monday)")
	End Sub
End Class

''' <summary>
''' Tuesday schedule; same 48 slots.
''' </summary>
Public Class x01f2_CurfewSchedule2BitEditor
	Inherits CurfewScheduleBitEditor
	Public Sub New()
		MyBase.New("1F2 CurfewSchedule2 (Tuesday)")
	End Sub
End Class

''' <summary>
''' Wednesday schedule; same 48 slots.
''' </summary>
Public Class x01f3_CurfewSchedule3BitEditor
	Inherits CurfewScheduleBitEditor
	Public Sub New()
		MyBase.New("1F3 CurfewSchedule3 (Wednesday)")
	End Sub
End Class

''' <summary>
''' Thursday schedule; same 48 slots.
''' </summary>
Public Class x01f4_CurfewSchedule4BitEditor
	Inherits CurfewScheduleBitEditor
	Public Sub New()
		MyBase.New("1F4 CurfewSchedule4 (Thursday)")
	End Sub
End Class

''' <summary>
''' Friday schedule; same 48 slots.
''' </summary>
Public Class x01f5_CurfewSchedule5BitEditor
	Inherits CurfewScheduleBitEditor
	Public Sub New()
		MyBase.New("1F5 CurfewSchedule5 (Friday)")
	End Sub
End Class

''' <summary>
''' Saturday schedule; same 48 slots.
''' </summary>
Public Class x01f6_CurfewSchedule6BitEditor
	Inherits CurfewScheduleBitEditor
	Public Sub New()
		MyBase.New("1F6 CurfewSchedule6 (Saturday)")
	End Sub
End Class


Public Class x01fc_ActionLog1BitEditor
	Inherits CBitEditor
	Public Sub New()
		' Passing 0 as the offset is the same as omitting it: labels "0" to "63" match bits 0 to
		' 63.
		MyBase.New(64, "1FC ActionLog1", "Actions 00-63", 0)
	End Sub
End Class

Public Class x01fd_ActionLog2BitEditor
	Inherits CBitEditor
	Public Sub New()
		' Offset 64 labels the entries "64" to "127", while they still control bits 0 to 63 of
		' this parameter.
		MyBase.New(64, "1FD ActionLog2", "Actions 64-127", 64)
	End Sub
End Class

Public Class x01fe_AlarmLogBitEditor
	Inherits CBitEditor
	Public Sub New()
		' Numbered mode with labels equal to bit numbers, for alarms 0 to 63.
		MyBase.New(64, "1FE AlarmLog", "Alarms 00-63", 0)
	End Sub
   End Class

   Public Class x01ff_TimerLogBitEditor
       Inherits CBitEditor
       Public Sub New()
           ' Numbered mode with labels equal to bit numbers, for timers 0 to 63.
           MyBase.New(64, "1FF TimerLog", "Timers 00-63", 0)
       End Sub
   End Class

#End Region
