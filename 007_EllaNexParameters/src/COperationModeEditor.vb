' Supplies a property-grid editor for an operation mode held as a ULong. GetEditStyle reports a
' modal dialog when an instance is being edited, and EditValue then opens a
' COperationModeEditorForm seeded with the current value. The form's Value replaces the property
' value only when the dialog closes with OK. Otherwise the original value is returned.
Option Explicit On
Option Strict On

Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.ComponentModel
Imports EllaNex.Configuration
Imports EllaNex.Bits

Public Class COperationModeEditor
    Inherits UITypeEditor


    Private EditorService As IWindowsFormsEditorService

    ''' <summary>
    ''' Provides a modal dialog to change an operation mode.
    ''' </summary>
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        Dim EditorForm As COperationModeEditorForm

        ' Without a context, an edited instance, a provider or the editor service, no dialog is
        ' shown and the value comes back exactly as passed in.
        If Not (context Is Nothing) AndAlso Not (context.Instance Is Nothing) AndAlso Not (provider Is Nothing) Then
            EditorService = DirectCast(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), System.Windows.Forms.Design.IWindowsFormsEditorService)
            If Not (EditorService Is Nothing) Then
                EditorForm = New COperationModeEditorForm()
                EditorForm.Value = CType(value, ULong)

                If EditorForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    value = EditorForm.Value
                End If
                EditorForm.Dispose()
            End If
        End If

        Return value
    End Function

    ''' <summary>
    ''' Specifies that the editor uses a modal dialog.
    ''' </summary>
    Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As UITypeEditorEditStyle

        If Not (context Is Nothing) AndAlso Not (context.Instance Is Nothing) Then
            Return UITypeEditorEditStyle.Modal
        End If

        Return MyBase.GetEditStyle(context)
    End Function


End Class
