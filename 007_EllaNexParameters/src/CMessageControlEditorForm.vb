''' <summary>
''' Dialog that edits the default message control (parameter 23) as a CDefaultControlParameter
''' in a property grid.
''' </summary>
Public Class CMessageControlEditorForm
    Inherits System.Windows.Forms.Form

    Private WithEvents OK_Button As New Button
    Private WithEvents Cancel_Button As New Button
    Private ControlPropertyGrid As New PropertyGrid
    ''' <summary>
    ''' The grid edits this object in place; it holds zero until Value is set.
    ''' </summary>
    Private mParameter As New CDefaultControlParameter(0UL)
    Private mShownValue As ULong

    Public Sub New()
        Text = "Default Message Control"
        ClientSize = New Size(360, 420)
        FormBorderStyle = Windows.Forms.FormBorderStyle.SizableToolWindow
        StartPosition = FormStartPosition.CenterParent
        ControlPropertyGrid.SetBounds(6, 6, 348, 372)
        ControlPropertyGrid.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        OK_Button.Text = "OK"
        OK_Button.SetBounds(198, 386, 75, 25)
        OK_Button.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        ' The buttons' DialogResult values close the form when it is shown with ShowDialog and set
        ' the form's DialogResult, which OnFormClosed tests.
        OK_Button.DialogResult = Windows.Forms.DialogResult.OK
        Cancel_Button.Text = "Cancel"
        Cancel_Button.SetBounds(279, 386, 75, 25)
        Cancel_Button.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Cancel_Button.DialogResult = Windows.Forms.DialogResult.Cancel
        ControlPropertyGrid.SelectedObject = mParameter
        Controls.AddRange(New Control() {ControlPropertyGrid, OK_Button, Cancel_Button})
        AcceptButton = OK_Button
        CancelButton = Cancel_Button
    End Sub

    Public Property Value() As ULong
        Get
            Return mParameter.Data
        End Get
        Set(ByVal Value As ULong)
            ' A new object replaces the old one, so the grid is pointed at it again; otherwise its
            ' edits would go to the discarded instance.
            mParameter = New CDefaultControlParameter(Value)
            ControlPropertyGrid.SelectedObject = mParameter
        End Set
    End Property

    ' The grid edits the parameter in place, so a close other than OK puts back the value shown.
    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        ' The snapshot is taken each time the form is shown, so a reopened dialog goes back to the
        ' value it opened with.
        If Visible Then mShownValue = Value
        MyBase.OnVisibleChanged(e)
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        ' Cancel, Escape through CancelButton and the title-bar close all leave DialogResult other
        ' than OK, so the grid's edits are undone here.
        If DialogResult <> Windows.Forms.DialogResult.OK Then Value = mShownValue
        MyBase.OnFormClosed(e)
    End Sub

End Class
