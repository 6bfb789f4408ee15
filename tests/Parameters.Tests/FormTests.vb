Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Reflection
Imports System.Windows.Forms.Design
Imports EllaNex.Configuration
Imports EllaNex.Parameters
Imports Xunit

''' <summary>
''' The test object acts as both the type descriptor context and the service provider handed to
''' UITypeEditor.EditValue, so it can serve the editor service.
''' </summary>
Public Class FormTests
    Implements ITypeDescriptorContext, IWindowsFormsEditorService

    ''' <summary>
    ''' The sheet and property set by a test are returned by Instance and PropertyDescriptor while
    ''' the editor runs.
    ''' </summary>
    Private mSheet As Object
    Private mProperty As PropertyDescriptor
    ''' <summary>
    ''' The actions are taken in the order modal forms appear, with nested dialogs included.
    ''' </summary>
    Private mActions As Queue(Of Action(Of Form))
    ''' <summary>
    ''' Holds forms that already got an action. xUnit creates a new instance for each test, so this
    ''' list starts empty in every test.
    ''' </summary>
    Private mHandled As New List(Of Form)

    ''' <summary>
    ''' Runs Show, handing each modal form that opens to the next of Actions (on the form's own
    ''' message loop), and fails if a form is left without an action.
    ''' </summary>
    Private Function RunModal(Of T)(ByVal Show As Func(Of T), ByVal ParamArray Actions As Action(Of Form)()) As T
        mActions = New Queue(Of Action(Of Form))(Actions)
        Dim Ticker As New Timer
        Ticker.Interval = 50
        AddHandler Ticker.Tick, AddressOf OnTick
        Ticker.Start()
        Try
            Return Show()
        Finally
            Ticker.Dispose()
            ' This runs after Show returns or throws, and fails the test if a queued action was
            ' never reached.
            Assert.Empty(mActions)
        End Try
    End Function

    Private Sub OnTick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms
            ' Forms that are not modal are ignored, as are forms not yet shown and forms already
            ' handed an action.
            If f.Modal AndAlso f.Visible AndAlso Not mHandled.Contains(f) Then
                mHandled.Add(f)
                ' A form that is hidden is handed the next action when it is shown again.
                AddHandler f.VisibleChanged, Sub(x, ea) If Not CType(x, Form).Visible Then mHandled.Remove(CType(x, Form))
                ' A modal form that appears after the queue is empty is closed.
                Dim Act As Action(Of Form) = If(mActions.Count > 0, mActions.Dequeue(), Sub(x) x.Close())
                ' BeginInvoke posts the action to the form, so it runs after this tick returns. An
                ' action can then open a nested modal form whose own loop keeps ticking, and that
                ' form gets the next action.
                f.BeginInvoke(Act, f)
            End If
        Next
    End Sub

    Private Shared Function Ctl(Of T)(ByVal f As Form, ByVal Name As String) As T
        ' Controls are looked up as instance properties by name, public or not. A wrong name gives
        ' Nothing from GetProperty and a NullReferenceException from GetValue.
        Return CType(f.GetType().GetProperty(Name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(f, Nothing), T)
    End Function

    Private Shared Function Value(ByVal f As Form) As ULong
        ' Each editor form is its own type with a Value property, so Value is read through
        ' reflection and converted to ULong.
        Return CULng(f.GetType().GetProperty("Value").GetValue(f, Nothing))
    End Function

    Private Shared Sub Accept(ByVal f As Form)
        ' Setting DialogResult on a modal form ends its ShowDialog with OK.
        f.DialogResult = DialogResult.OK
    End Sub

    <Theory>
    <InlineData("x0070_Action000", &H1UL)>
    <InlineData("x0080_AlarmControl00", &H1UL)>
    <InlineData("x0090_Timer00", &H1UL)>
    <InlineData("x00d0_DataTransformer00", &HA000601UL)>
    <InlineData("x0050_Schedule0", &H1UL)>
    <InlineData("x005a_SCS", &H1UL)>
    <InlineData("x0060_PowerMode0", &H1UL)>
    <InlineData("x006c_OperationMode0", &H1UL)>
    <InlineData("x00aa_IOLinesSetup1", &H1UL)>
    <InlineData("x00ad_IOLPWakeup1", &H1UL)>
    <InlineData("x00ae_IOLPWakeup2", &H1UL)>
    <InlineData("x01f8_DaylightSaving", &HA10030003100200UL)>
    <InlineData("x0017_DefaultControl", &H1UL)>
    <InlineData("x003d_AlarmNotify", &H1UL)>
    Public Sub EditorOpensItsFormOnTheValueAndReturnsTheFormsValue(ByVal Name As String, ByVal Initial As ULong)
        Dim Parameters As New CParameters(2, 2006)
        mSheet = New CConfigAll(Parameters)
        ' Name is a property of the configuration sheet that is tied to one parameter.
        mProperty = TypeDescriptor.GetProperties(mSheet)(Name)
        ' The initial value is stored first, so the editor opens on it.
        mProperty.SetValue(mSheet, Initial)
        Dim Editor As UITypeEditor = CType(mProperty.GetEditor(GetType(UITypeEditor)), UITypeEditor)
        Assert.Equal(UITypeEditorEditStyle.Modal, Editor.GetEditStyle(Me))
        Dim Opened As ULong
        ' The editor gets the editor service from GetService and calls ShowDialog, which opens the
        ' modal form that RunModal hands the action.
        Dim Result As Object = RunModal(Function() Editor.EditValue(Me, Me, mProperty.GetValue(mSheet)), _
            Sub(f)
                Opened = Value(f)
                f.GetType().GetProperty("Value").SetValue(f, 0UL, Nothing)
                Accept(f)
            End Sub)
        Assert.Equal(Initial, Opened)
        ' On OK, the editor returns the value the form holds, here the 0 the action set.
        Assert.Equal(0UL, CULng(Result))
    End Sub

    <Fact>
    Public Sub TransformerSwitchedToAnotherBitOperationStartsItsFieldsAfresh()
        ' Shift left, then AND: the AND module and port start at their first entries.
        Using Form As New CTransformerEditorForm With {.Value = &H98000000UL}
            RunModal(Function() Form.ShowDialog(), _
                Sub(f)
                    Ctl(Of ComboBox)(f, "FunctionComboBox").SelectedIndex = 8
                    Ctl(Of Button)(f, "NextButton").PerformClick()
                    Ctl(Of Button)(f, "FinishButton").PerformClick()
                End Sub)
            ' The form's value must go from &H98000000 to &H9B000000 after the switch and Finish.
            Assert.Equal(&H9B000000UL, Form.Value)
        End Using
    End Sub

#Region "Editor context"
    Public ReadOnly Property Container() As IContainer Implements ITypeDescriptorContext.Container
        Get
            ' No container is offered to the editor.
            Return Nothing
        End Get
    End Property
    Public ReadOnly Property Instance() As Object Implements ITypeDescriptorContext.Instance
        Get
            Return mSheet
        End Get
    End Property
    Public ReadOnly Property PropertyDescriptor() As PropertyDescriptor Implements ITypeDescriptorContext.PropertyDescriptor
        Get
            Return mProperty
        End Get
    End Property
    Public Sub OnComponentChanged() Implements ITypeDescriptorContext.OnComponentChanged
    End Sub
    Public Function OnComponentChanging() As Boolean Implements ITypeDescriptorContext.OnComponentChanging
        ' Returning True lets the editor go ahead with the change.
        Return True
    End Function
    Public Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
        ' Only the editor service is offered, and for it this object returns itself.
        Return If(serviceType Is GetType(IWindowsFormsEditorService), Me, Nothing)
    End Function
    Public Sub CloseDropDown() Implements IWindowsFormsEditorService.CloseDropDown
    End Sub
    Public Sub DropDownControl(ByVal control As Control) Implements IWindowsFormsEditorService.DropDownControl
    End Sub
    Public Function ShowDialog(ByVal dialog As Form) As DialogResult Implements IWindowsFormsEditorService.ShowDialog
        ' A plain ShowDialog, so the form shows modally and RunModal's tick hands it the next
        ' action.
        Return dialog.ShowDialog()
    End Function
#End Region

    <Fact>
    Public Sub DialogsEditTheirParameters()
        Dim p As New CParameters(2, 2006)
        ' Takes a snapshot of parameters 0 to 1023, so later checks can tell which ones a dialog
        ' changed.
        Dim Before As ULong() = Enumerable.Range(0, 1024).Select(Function(i) p(i)).ToArray()

        ' The default control (parameter 23) is kept on OK only, as the other fields are.
        Dim SetControl As Action(Of Form) = Sub(f)
                                                f.GetType().GetProperty("Value").SetValue(f, &H480UL, Nothing)
                                                Accept(f)
                                            End Sub
        ' The message form's action opens the control editor, which takes SetControl, and then
        ' aborts, so p(23) must keep its old value.
        RunModal(Function() New CMessageHandelingForm With {.Parameters = p}.ShowDialog(), _
            Sub(f)
                Ctl(Of Button)(f, "OpenControl").PerformClick()
                Ctl(Of Button)(f, "AbordButton").PerformClick()
            End Sub, SetControl)
        Assert.Equal(Before(23), p(23))
        RunModal(Function() New CMessageHandelingForm With {.Parameters = p}.ShowDialog(), _
            Sub(f)
                ' 90 seconds after midnight shows as 1:30, and is stored as 90 in parameter 25.
                Ctl(Of DateTimePicker)(f, "DateTimePickerRetry").Value = New Date(1980, 1, 1).AddSeconds(90)
                ' The three opens use the three actions queued after this one, in order:
                ' SetControl sets &H480, the Cancel action keeps &H480, and Accept keeps it again.
                Ctl(Of Button)(f, "OpenControl").PerformClick()
                Ctl(Of Button)(f, "OpenControl").PerformClick()
                Ctl(Of Button)(f, "OpenControl").PerformClick()
                Ctl(Of Button)(f, "OKButton").PerformClick()
            End Sub, SetControl, _
            Sub(f)
                ' Cancel in the editor puts back the value it showed, which OK then keeps.
                f.GetType().GetProperty("Value").SetValue(f, &H80UL, Nothing)
                Ctl(Of Button)(f, "Cancel_Button").PerformClick()
            End Sub, AddressOf Accept)
        Assert.Equal(90UL, p(25))
        ' OK on the outer form keeps the &H480 that the nested editor left.
        Assert.Equal(&H480UL, p(23))

        RunModal(Function() New CIOEditorForm With {.Parameters = p}.ShowDialog(), _
            Sub(f)
                ' The check box turns polling on, so the count of 5 is stored in IOLPPolling.
                Ctl(Of CheckBox)(f, "PollCheckBox").Checked = True
                Ctl(Of NumericUpDown)(f, "PollNumericUpDown").Value = 5
                Ctl(Of Button)(f, "OK_Button").PerformClick()
            End Sub)
        Assert.Equal(5UL, p(CParameters.EParm.IOLPPolling))

        ' Power mode 0 is parameter 96, the first of the list.
        RunModal(Function() New CLowPowerEditorForm With {.Parameters = p}.ShowDialog(), _
            Sub(f)
                ' The edit button is enabled while the list, then the button itself, has the focus.
                Ctl(Of ListView)(f, "PowerModeListView").Focus()
                Ctl(Of ListView)(f, "PowerModeListView").Items(0).Selected = True
                Ctl(Of Button)(f, "PowerModeEditButton").Focus()
                ' This click opens the power mode editor, which takes the second action before OK
                ' closes the list form.
                Ctl(Of Button)(f, "PowerModeEditButton").PerformClick()
                Ctl(Of Button)(f, "OK_Button").PerformClick()
            End Sub, _
            Sub(f)
                Ctl(Of CheckBox)(f, "PowerGPSCheckBox").Checked = True
                Accept(f)
            End Sub)
        ' Only a change is checked, so which bit the GPS check box sets is not pinned down here.
        Assert.NotEqual(Before(CParameters.EParm.PowerMode0), p(CParameters.EParm.PowerMode0))

        RunModal(Function() New CDataLogConfigForm With {.Parameters = p}.ShowDialog(), _
            Sub(f)
                Ctl(Of CheckBox)(f, "RecordCheckBox").Checked = True
                Ctl(Of Button)(f, "OK_Button").PerformClick()
            End Sub)
        ' The record check box must change parameter &H5C.
        Assert.NotEqual(Before(&H5C), p(&H5C))

        RunModal(Function() New CGPSControlForm With {.Parameters = p}.ShowDialog(), _
            Sub(f)
                ' A lifetime of 150 seconds is set on the picker, measured from midnight.
                Ctl(Of DateTimePicker)(f, "LifetimeDateTimePicker").Value = New Date(1980, 1, 1).AddSeconds(150)
                Ctl(Of Button)(f, "OkButton").PerformClick()
            End Sub)
        Assert.NotEqual(Before(CParameters.EParm.GPSDataLifetime), p(CParameters.EParm.GPSDataLifetime))

        RunModal(Function() New CSatelliteControlForm With {.Parameters = p}.ShowDialog(), _
            Sub(f)
                Ctl(Of CheckBox)(f, "PollAckCheckBox").Checked = True
                Ctl(Of Button)(f, "OkButton").PerformClick()
            End Sub)
        Assert.NotEqual(Before(CParameters.EParm.AORSReporting), p(CParameters.EParm.AORSReporting))

        RunModal(Function() New CTransformersEditorForm With {.Parameters = p}.ShowDialog(), _
            Sub(f)
                Ctl(Of ListView)(f, "TransformerListView").Focus()
                Ctl(Of ListView)(f, "TransformerListView").Items(0).Selected = True
                ' The edit opens the transformer editor, which takes the second action and sets
                ' &HA000601.
                Ctl(Of Button)(f, "TransformerEditButton").PerformClick()
                Ctl(Of Button)(f, "OK_Button").PerformClick()
            End Sub, _
            Sub(f)
                f.GetType().GetProperty("Value").SetValue(f, &HA000601UL, Nothing)
                Accept(f)
            End Sub)
        ' The first list item edits DataTransformer00, which the edit must change.
        Assert.NotEqual(Before(CParameters.EParm.DataTransformer00), p(CParameters.EParm.DataTransformer00))
    End Sub

    <Fact>
    Public Sub DaylightSavingPresetFillsStartAndEndFromTheChosenZonesRule()
        ' Under Mono this needs the .NET 3.5 key of stubs/registry in Mono's registry (.ci/run).
        ' Europe/London's summer runs from the last Sunday of March 01:00 to the last Sunday of
        ' October 02:00, whatever the date now, and so does Europe/Dublin's, which Mono gives as a
        ' winter rule that sets the clock back; Asia/Tokyo has no daylight saving.
        Dim Shown As New List(Of String)
        Dim Tokyo As TimeZoneInfo.AdjustmentRule = Nothing
        ' Pick(Id) builds the action for one preset click. It first reads Tokyo's rule, then
        ' leaves only the zone Id selected before accepting.
        Dim Pick As Func(Of String, Action(Of Form)) = Function(Id) _
            Sub(f)
                ' Without that key this is the download offer, which is turned down.
                If TypeOf f Is CTimeZoneForm Then
                    ' Each list item's Tag holds its TimeZoneInfo. First throws when the zone is
                    ' not listed.
                    Dim Zone As Func(Of String, ListViewItem) = Function(z) Ctl(Of ListView)(f, "TimeZoneListView").Items.Cast(Of ListViewItem)().First(Function(i) CType(i.Tag, TimeZoneInfo).Id = z)
                    Zone("Asia/Tokyo").Selected = True
                    Tokyo = CType(f, CTimeZoneForm).SelectedAdjustment
                    Zone("Asia/Tokyo").Selected = False
                    Zone(Id).Selected = True
                End If
                Accept(f)
            End Sub
        ' The outer action clicks Preset twice. The two time zone forms take Pick("Europe/London")
        ' and then Pick("Europe/Dublin"), in that order.
        RunModal(Function() New CDaylightSavingEditorForm().ShowDialog(), _
            Sub(f)
                For Each Zone As String In {"London", "Dublin"}
                    Ctl(Of Button)(f, "PresetButton").PerformClick()
                    ' Records the selected index of the week, day and month combos and the picker
                    ' time for both Start and End after each preset.
                    Shown.Add(Zone & " " & String.Join(" ", {"Start", "End"}.Select(Function(n) String.Format("{0} {1} {2} {3:HH:mm:ss}", Ctl(Of ComboBox)(f, n & "WeekOfMonthComboBox").SelectedIndex, Ctl(Of ComboBox)(f, n & "DayOfWeekComboBox").SelectedIndex, Ctl(Of ComboBox)(f, n & "MonthComboBox").SelectedIndex, Ctl(Of DateTimePicker)(f, n & "DateTimePicker").Value))))
                Next
                ' Closing the editor ends ShowDialog once both presets have been read.
                f.Close()
            End Sub, Pick("Europe/London"), Pick("Europe/Dublin"))
        Assert.Null(Tokyo)
        ' Dublin's rule must give the same fields as London's.
        Assert.Equal({"London 4 0 2 01:00:00 4 0 9 02:00:00", "Dublin 4 0 2 01:00:00 4 0 9 02:00:00"}, Shown)
    End Sub

End Class
