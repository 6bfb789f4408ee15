' Provides a property-grid editor that opens a modal dialog for an unsigned 64-bit value.
' GetEditStyle reports the modal style, so the grid offers the button that calls EditValue.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.Drawing.Design

Public Class CDefaultControlEditor
    Inherits UITypeEditor
    Private EditorService As IWindowsFormsEditorService
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        If Not context Is Nothing AndAlso Not context.Instance Is Nothing AndAlso Not provider Is Nothing Then
            ' The service is only checked for presence. Without it, the value passes through
            ' unchanged.
            EditorService = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
            If Not EditorService Is Nothing Then
                Using f As New CMessageControlEditorForm
                f.Value = CULng(value)
                ' Only OK replaces the value. Cancel leaves the original.
                If f.ShowDialog = DialogResult.OK Then
                    value = f.Value
                End If
                End Using
            End If
        End If
        ' Returning the untouched value when guards fail or the user cancels means the grid sees
        ' no change.
        Return value
    End Function

    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        If Not context Is Nothing AndAlso Not context.Instance Is Nothing Then
            Return UITypeEditorEditStyle.Modal
        End If
        ' Without a context instance the base style applies, so no dialog button appears.
        Return MyBase.GetEditStyle(context)
    End Function
End Class
