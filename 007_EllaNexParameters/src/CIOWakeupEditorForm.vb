' Dialog that shows a packed wake-up ULong as two condition and port choices and packs them back.
' The setter unpacks the value through CIOLPWakeupParameter into four combo-box selections and
' keeps the raw number. The getter starts from that kept number and overwrites the four fields, so
' the rest comes from the last value set. The constructor fills the port lists first, and OK or
' Cancel set the DialogResult that the editors check.
Imports System
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms
Imports EllaNex.Bits
Imports EllaNex.Configuration

Partial Public Class CIOWakeupEditorForm
    Inherits System.Windows.Forms.Form

#Region " Public Properties "

    Public Property Value() As ULong
        Get
            Dim _IOLPWakeupParam As New CIOLPWakeupParameter(Me.mValue)
            ' A combo index is cast straight to EConditionType, so the item order of each
            ' condition list must match the enum order.
            _IOLPWakeupParam.Condition1 = CType(Me.Wakeup1ConditionComboBox.SelectedIndex, CIOLPWakeupParameter.EConditionType)
            _IOLPWakeupParam.IOPort1 = Me.Wakeup1PortComboBox.SelectedIndex

            _IOLPWakeupParam.Condition2 = CType(Me.Wakeup2ConditionComboBox.SelectedIndex, CIOLPWakeupParameter.EConditionType)
            _IOLPWakeupParam.IOPort2 = Me.Wakeup2PortComboBox.SelectedIndex

            Return _IOLPWakeupParam.Data
        End Get
        Set(ByVal value As ULong)
            Me.mValue = value

            Dim _IOLPWakeupParam As New CIOLPWakeupParameter(value)
            ' An index outside a list's items makes ComboBox throw ArgumentOutOfRangeException, so
            ' the decoded conditions and ports must fit the items loaded.
            Me.Wakeup1ConditionComboBox.SelectedIndex = CInt(_IOLPWakeupParam.Condition1)
            Me.Wakeup1PortComboBox.SelectedIndex = _IOLPWakeupParam.IOPort1

            Me.Wakeup2ConditionComboBox.SelectedIndex = CInt(_IOLPWakeupParam.Condition2)
            Me.Wakeup2PortComboBox.SelectedIndex = _IOLPWakeupParam.IOPort2
        End Set
    End Property

#End Region

#Region " Private Members "

    Private mValue As ULong = 0UL

#End Region

    Public Sub New()
        InitializeComponent()

        Me.Wakeup1PortComboBox.Items.AddRange(CPortDescription.PortDescription(6))
        Me.Wakeup2PortComboBox.Items.AddRange(CPortDescription.PortDescription(6))
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
