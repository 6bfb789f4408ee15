Imports EllaNex.Configuration

Public Class CMessageHandelingForm
    ''' <summary>
    ''' Created once with the form and reused for every OpenControl click.
    ''' </summary>
    Private Dim MessageControl As CMessageControlEditorForm = New CMessageControlEditorForm()

    Private mRetryTime As Integer

    Private mLifeTime As Integer

    Private mPollTimeout As Integer

    Private mStream As Integer    'the mStream value to which the dialog is applied

    Private mBuild As Integer       'the build to which the dialog is applied

    Private mOriginalParameters As CParameters   '   preserve a link to the original parameters object 

    Private mTemporaryParameters As CParameters  '   create a temporary parameters set

    Private provider As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture

    ''' <summary>
    ''' Parameters must be set before the form loads, because Load reads mOriginalParameters
    ''' directly.
    ''' </summary>
    Private Sub CMessageHandelingForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        mStream = mOriginalParameters.Stream    '   extract the mStream value in preparation
        mBuild = mOriginalParameters.BuildNumber

        ' Each picker shows a count of seconds as a time after 1 Jan 1980 midnight. For example,
        ' 3725 shows 01:02:05. A value of a day or more moves into the date, which HH:mm:ss does
        ' not show.
        DateTimePickerLifetime.Value = New Date(1980, 1, 1).AddSeconds(mOriginalParameters.Parameter(CParameters.EParm.TxMessageLifetime))
        DateTimePickerRetry.Value = New Date(1980, 1, 1).AddSeconds(mOriginalParameters.Parameter(CParameters.EParm.TxMessageRetryInterval))
        DateTimePickerTimout.Value = New Date(1980, 1, 1).AddSeconds(mOriginalParameters.Parameter(CParameters.EParm.PolledMessageTimeout))

        ' Seeds the editor with the current default control.
        MessageControl.Value = mOriginalParameters.Parameter(CParameters.EParm.DefaultControl)

    End Sub


    Private Sub OpenControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenControl.Click

        If MessageControl.ShowDialog() = Windows.Forms.DialogResult.OK Then
            mTemporaryParameters.Parameter(CParameters.EParm.DefaultControl) = MessageControl.Value

        End If


    End Sub


    '
    ' define the public parameters property (get and set access)
    '
    Public Property Parameters() As CParameters
        Get            '   just return the associated Parameters object
            Return mOriginalParameters
        End Get
        Set(ByVal Value As CParameters)
            mOriginalParameters = Value        '   Parameters object passed to us

            '
            ' create a temporary set of Parameters:
            '
            mTemporaryParameters = New CParameters()

            '
            ' then copy the values from the main set
            '

            System.Array.Copy(mOriginalParameters.Values, mTemporaryParameters.Values, mOriginalParameters.Values.Length)

            ' Each copy needs the new set's array to be at least as long as the original's, or
            ' Array.Copy throws.
            System.Array.Copy(mOriginalParameters.HighValues, mTemporaryParameters.HighValues, mOriginalParameters.HighValues.Length)

            System.Array.Copy(mOriginalParameters.ExtendedValues, mTemporaryParameters.ExtendedValues, mOriginalParameters.ExtendedValues.Length)

            '
            ' with default settings:

            mTemporaryParameters.BuildNumber = mOriginalParameters.BuildNumber
            mTemporaryParameters.Stream = mOriginalParameters.Stream

            '
            ' make sure that the current values are seen:
            mTemporaryParameters.InitDefaults()
        End Set
    End Property

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

        CommitChange()


        DialogResult = Windows.Forms.DialogResult.OK
        Close()


    End Sub
    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbordButton.Click

        '
        ' change are cancelled ... the close method will cause the parameters to be forgotten

        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()

    End Sub

    ''' <summary>
    ''' Puts the picker values into the temporary set, then copies to the original only the ones
    ''' that differ. Unchanged parameters are never assigned.
    ''' </summary>
    Private Sub CommitChange()

        '
        '   The value displayed in the window subject to change is the Value
        '   which has been adjusted for the correct units.
        '

        mTemporaryParameters.Parameter(CParameters.EParm.TxMessageRetryInterval) = CULng(DateTimePickerRetry.Value.Subtract(New Date(1980, 1, 1)).TotalSeconds)
        ' Subtracts the same 1980 base used in Load, so an unedited picker gives back the seconds
        ' it was loaded with.
        mTemporaryParameters.Parameter(CParameters.EParm.TxMessageLifetime) = CULng(DateTimePickerLifetime.Value.Subtract(New Date(1980, 1, 1)).TotalSeconds)

        mTemporaryParameters.Parameter(CParameters.EParm.PolledMessageTimeout) = CULng(DateTimePickerTimout.Value.Subtract(New Date(1980, 1, 1)).TotalSeconds)


        '
        ' if any values were modified


        If mTemporaryParameters.Parameter(CParameters.EParm.TxMessageRetryInterval) <> mOriginalParameters.Parameter(CParameters.EParm.TxMessageRetryInterval) Then

            mOriginalParameters.Parameter(CParameters.EParm.TxMessageRetryInterval) = mTemporaryParameters.Parameter(CParameters.EParm.TxMessageRetryInterval)

        End If

        If mTemporaryParameters.Parameter(CParameters.EParm.TxMessageLifetime) <> mOriginalParameters.Parameter(CParameters.EParm.TxMessageLifetime) Then

            mOriginalParameters.Parameter(CParameters.EParm.TxMessageLifetime) = mTemporaryParameters.Parameter(CParameters.EParm.TxMessageLifetime)

        End If

        If mTemporaryParameters.Parameter(CParameters.EParm.PolledMessageTimeout) <> mOriginalParameters.Parameter(CParameters.EParm.PolledMessageTimeout) Then

            mOriginalParameters.Parameter(CParameters.EParm.PolledMessageTimeout) = mTemporaryParameters.Parameter(CParameters.EParm.PolledMessageTimeout)

        End If

        If mTemporaryParameters.Parameter(CParameters.EParm.DefaultControl) <> mOriginalParameters.Parameter(CParameters.EParm.DefaultControl) Then

            mOriginalParameters.Parameter(CParameters.EParm.DefaultControl) = mTemporaryParameters.Parameter(CParameters.EParm.DefaultControl)

        End If


    End Sub

End Class
