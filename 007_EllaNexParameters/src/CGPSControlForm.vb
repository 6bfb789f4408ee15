' Edits two GPS entries of a CParameters set, GPS data lifetime and GPS configuration, through a
' dialog that works on a private copy. The Parameters setter must run before the form loads,
' because Load reads the copy to fill the controls. OK writes the controls into the copy and then
' copies back into the original only those of the two entries that differ. Cancel closes without
' touching the original.
Imports EllaNex.Configuration

Public Class CGPSControlForm

    Property Parameters() As CParameters
        Get
            Return mOriginalParameters
        End Get


        Set(ByVal Value As CParameters)
            mOriginalParameters = Value
            mTemporaryParameters = New CParameters
            ' The three value arrays are copied element by element into the new instance's own
            ' arrays, so edits made through the copy do not write into the original's arrays.
            System.Array.Copy(mOriginalParameters.Values, mTemporaryParameters.Values, mOriginalParameters.Values.Length)
            System.Array.Copy(mOriginalParameters.HighValues, mTemporaryParameters.HighValues, mOriginalParameters.HighValues.Length)
            System.Array.Copy(mOriginalParameters.ExtendedValues, mTemporaryParameters.ExtendedValues, mOriginalParameters.ExtendedValues.Length)
            mTemporaryParameters.BuildNumber = mOriginalParameters.BuildNumber
            mTemporaryParameters.Stream = mOriginalParameters.Stream

            mTemporaryParameters.InitDefaults()
        End Set
    End Property

    Private Sub CGPSControlForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim LGPSParameter As New CGPSDataLifetimeParameter(mTemporaryParameters, CParameters.EParm.GpsDataLifetime)
        Dim LConfigParameter As CGPSConfigParameter

        ' Combo index 0 means a 2D fix is allowed and index 1 means 3D only. CommitChange relies
        ' on the same mapping.
        If LGPSParameter.Allow2dFix Then
            FixTypeComboBox.SelectedIndex = 0       ' 2D Fix
        Else
            FixTypeComboBox.SelectedIndex = 1       ' 3D Fix
        End If
        ' The lifetime in seconds is shown as an offset from a fixed base date. For example, 90
        ' seconds displays as that date at 00:01:30.
        LifetimeDateTimePicker.Value = New Date(1980, 1, 1).AddSeconds(LGPSParameter.Lifetime)

        LConfigParameter = New CGPSConfigParameter(mTemporaryParameters, CParameters.EParm.GpsConfig)
        If LConfigParameter.EnableDiagnostic Then
            NotDiagonosticsRadioButton.Checked = False
            DiagnosticRadioButton.Checked = True
        Else
            NotDiagonosticsRadioButton.Checked = True
            DiagnosticRadioButton.Checked = False
        End If

    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        CommitChange()
        DialogResult = DialogResult.OK
        Close()
    End Sub


    ''' <summary>
    ''' Closing with Cancel skips CommitChange, so the original parameters stay as they were.
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbordButton.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub CommitChange()
        Dim LGPSParameter As New CGPSDataLifetimeParameter(mTemporaryParameters, CParameters.EParm.GpsDataLifetime)
        Dim LConfigParameter As CGPSConfigParameter

        ' GPS Fix
        If FixTypeComboBox.SelectedIndex = 0 Then
            LGPSParameter.Allow2dFix = True ' 2D Fix
        Else
            LGPSParameter.Allow2dFix = False ' 3D Fix
        End If
        ' This reverses the Load mapping. The whole date difference counts, so moving the picker's
        ' date forward one day adds 86400 seconds.
        LGPSParameter.Lifetime = (LifetimeDateTimePicker.Value.Subtract(New Date(1980, 1, 1))).TotalSeconds

        ' No Fix Poll Reports
        LConfigParameter = New CGPSConfigParameter(mTemporaryParameters, CParameters.EParm.GpsConfig)
        If NotDiagonosticsRadioButton.Checked Then LConfigParameter.EnableDiagnostic = False Else LConfigParameter.EnableDiagnostic = True

        '' Copy back into Original
        If mTemporaryParameters.Parameter(CParameters.EParm.GpsDataLifetime) <> mOriginalParameters.Parameter(CParameters.EParm.GpsDataLifetime) Then
            mOriginalParameters.Parameter(CParameters.EParm.GpsDataLifetime) = mTemporaryParameters.Parameter(CParameters.EParm.GpsDataLifetime)
        End If

        If mTemporaryParameters.Parameter(CParameters.EParm.GpsConfig) <> mOriginalParameters.Parameter(CParameters.EParm.GpsConfig) Then
            mOriginalParameters.Parameter(CParameters.EParm.GpsConfig) = mTemporaryParameters.Parameter(CParameters.EParm.GpsConfig)
        End If


    End Sub



    ''' <summary>
    ''' The caller's object, which is returned by the getter and is the only target of
    ''' CommitChange's write-back.
    ''' </summary>
    Private mOriginalParameters As CParameters
    ''' <summary>
    ''' The working copy, rebuilt on each assignment to Parameters, that the controls read from and
    ''' write to.
    ''' </summary>
    Private mTemporaryParameters As CParameters


End Class
