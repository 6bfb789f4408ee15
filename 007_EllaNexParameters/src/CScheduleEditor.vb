' Lets a designer property grid edit a schedule value in a modal dialog. GetEditStyle reports
' Modal when a context with an instance is given, so the grid offers a button that calls
' EditValue. EditValue gets the Windows Forms editor service, loads the current value into a
' CScheduleEditorForm as an unsigned long, and keeps the form's value only if the dialog ends with
' OK.
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design
Imports System.ComponentModel

Imports EllaNex.Utilities

Public Class CScheduleEditor
    Inherits Drawing.Design.UITypeEditor

    Dim EditorService As IWindowsFormsEditorService

    Public Overloads Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        If Not context Is Nothing AndAlso Not context.Instance Is Nothing AndAlso Not provider Is Nothing Then
            EditorService = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)

            If Not EditorService Is Nothing Then
                Using scheduleEditorForm As New CScheduleEditorForm()

                    scheduleEditorForm.Value = CULng(value)

                    If scheduleEditorForm.ShowDialog() = DialogResult.OK Then value = scheduleEditorForm.Value
                End Using
            End If
        End If
        ' If there is no context, instance, provider or editor service, or the dialog is
        ' cancelled, the incoming value is returned unchanged.
        Return value
    End Function

    Public Overloads Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        If Not context Is Nothing AndAlso Not context.Instance Is Nothing Then
            Return Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class
