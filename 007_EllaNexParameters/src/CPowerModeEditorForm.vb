' Shows a dialog of check boxes for one power mode. Setting Value unpacks a ULong through
' CPowerModeParameter into ten check boxes and keeps the raw number. Reading Value packs the boxes
' back into a ULong. Number only changes the caption, and Cancel closes the dialog without an OK
' result.
Option Explicit On
Option Strict On

Imports EllaNex.Configuration

Public Class CPowerModeEditorForm

    Private mValue As ULong

    ''' <summary>
    ''' Gets or sets the power mode value.
    ''' </summary>
    Public Property Value() As ULong
        Get
            ' The rebuild starts from the value last given to the setter rather than from zero,
            ' and then overwrites only the ten flags below from the check boxes.
            Dim PowerParam As New CPowerModeParameter(mValue)

            PowerParam.ActiveTransceiver = Me.PowerTransceiverCheckBox.Checked
            PowerParam.ActiveGPS = Me.PowerGPSCheckBox.Checked
            PowerParam.ActiveHeater = Me.PowerHeaterCheckBox.Checked
            PowerParam.ActiveGPRS = Me.PowerGPRSCheckBox.Checked
            PowerParam.ActiveExtendedIO = Me.PowerExtendedIOCheckBox.Checked
            PowerParam.ShutdownRS232 = Me.PowerOffSerialCheckBox.Checked
            ' This box and the low-power GPS box show the inverse of their flags. The setter
            ' inverts the same way, so an untouched dialog returns the flags it was given.
            PowerParam.ForceIO = Not Me.PowerOffIOCheckBox.Checked
            PowerParam.ShutdownTransceiver = Me.PowerOffTransceiverCheckBox.Checked
            PowerParam.ShutdownGPS = Me.PowerOffGPSCheckBox.Checked
            PowerParam.ForceGPS = Not Me.PowerOffGPSLPCheckBox.Checked

            Return PowerParam.Data
        End Get
        Set(ByVal Value As ULong)
            mValue = Value
            Dim PowerParam As New CPowerModeParameter(Value)

            Me.PowerTransceiverCheckBox.Checked = PowerParam.ActiveTransceiver
            Me.PowerGPSCheckBox.Checked = PowerParam.ActiveGPS
            Me.PowerHeaterCheckBox.Checked = PowerParam.ActiveHeater
            Me.PowerGPRSCheckBox.Checked = PowerParam.ActiveGPRS
            Me.PowerExtendedIOCheckBox.Checked = PowerParam.ActiveExtendedIO
            Me.PowerOffSerialCheckBox.Checked = PowerParam.ShutdownRS232
            Me.PowerOffIOCheckBox.Checked = Not PowerParam.ForceIO
            Me.PowerOffTransceiverCheckBox.Checked = PowerParam.ShutdownTransceiver
            Me.PowerOffGPSCheckBox.Checked = PowerParam.ShutdownGPS
            Me.PowerOffGPSLPCheckBox.Checked = Not PowerParam.ForceGPS
        End Set
    End Property

    ''' <summary>
    ''' Sets the power mode number.
    ''' </summary>
    Public WriteOnly Property Number() As Integer
        Set(ByVal Value As Integer)
            ' For example, 3 gives the caption "Power Mode 3".
            Me.Text = String.Format("Power Mode {0}", Value)
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Handles the <see cref="System.Windows.Forms.Control.Click">Click</see> event of the <see cref="System.Windows.Forms.Button">Cancel_Button</see>.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' A Cancel result makes the calling editor skip reading Value, so the property keeps its
        ' old number.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
