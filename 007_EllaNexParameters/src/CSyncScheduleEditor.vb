' Edits a ULong property at design time through a modal CSyncScheduleEditorForm dialog.
' GetEditStyle reports Modal when the context has an instance, and EditValue then gets the editor
' service, loads the current value into the form and keeps the form's value only on OK.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Public Class CSyncScheduleEditor
    Inherits UITypeEditor

    ''' <summary>
    ''' Set on each EditValue call; here it is only checked for Nothing, since the form opens
    ''' through its own ShowDialog.
    ''' </summary>
    Dim EditorService As IWindowsFormsEditorService

    Public Overloads Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object

        ' Without a context, an instance or a provider, the value is returned unchanged.
        If context Is Nothing = False _
        AndAlso context.Instance Is Nothing = False _
        AndAlso provider Is Nothing = False Then
            'Get the editor service
            EditorService = DirectCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
            'Check to ensure service is returned
            If EditorService Is Nothing = False Then
                'Create a new instance of the editor
                Dim SyncScheduleEditorForm As New CSyncScheduleEditorForm
                'Edit the value
                SyncScheduleEditorForm.Value = CType(value, ULong)
                ' Cancel or closing the dialog keeps the original value.
                If SyncScheduleEditorForm.ShowDialog() = DialogResult.OK Then
                    value = SyncScheduleEditorForm.Value
                End If
                ' A new form is created for each edit, so each one is disposed here.
                SyncScheduleEditorForm.Dispose()
            End If
        End If

        Return value

    End Function


    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

        ' Without an instance, the base class's edit style applies.
        If context Is Nothing = False _
        AndAlso context.Instance Is Nothing = False Then
            Return UITypeEditorEditStyle.Modal
        End If

        Return MyBase.GetEditStyle(context)

    End Function

End Class
