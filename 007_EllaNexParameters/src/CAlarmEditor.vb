Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

''' <summary>
''' Property-grid editor that edits the value in a CAlarmEditorForm dialog and hands back
''' whatever that form's Value returns.
''' </summary>
Public Class CAlarmEditor
	Inherits UITypeEditor

	Private service As IWindowsFormsEditorService



	Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

		' Without a context, instance or provider, the incoming value is returned untouched
		' and no dialog opens.
		If context Is Nothing OrElse context.Instance Is Nothing OrElse provider Is Nothing Then
			Return value
		End If

		service = DirectCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)

		If service IsNot Nothing Then

			Dim lAlarmEditorForm As New CAlarmEditorForm
			lAlarmEditorForm.Value = value
			' Only OK replaces value; closing the dialog any other way returns the original.
			If lAlarmEditorForm.ShowDialog() = DialogResult.OK Then

				value = lAlarmEditorForm.Value

			End If
			lAlarmEditorForm.Dispose()
		End If

		' Return the new value to the property grid if you picked a new one.
		' This value is shown in the property grid and passed to the
		' PropertyValueChanged Event. It is also what you get for objproperty.value afterwards.

		' Just return the current value if the user canceled the dialog.
		Return value
	End Function 'EditValue


	Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
		If context Is Nothing OrElse context.Instance Is Nothing Then
			Return MyBase.GetEditStyle(context)
           Else
               Return UITypeEditorEditStyle.Modal
		End If

	End Function

End Class
