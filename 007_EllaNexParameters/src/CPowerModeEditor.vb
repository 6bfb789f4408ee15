' Lets a property grid edit a power mode stored as a ULong through a CPowerModeEditorForm.
' GetEditStyle asks for a modal dialog whenever an instance is being edited. EditValue passes the
' current value to the form, shows it, and takes the form's rebuilt value back only on OK.
Option Explicit On
Option Strict On

Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.ComponentModel
Imports EllaNex.Configuration
Imports EllaNex.Bits

Public Class CPowerModeEditor
    Inherits UITypeEditor


    Private EditorService As IWindowsFormsEditorService

    ''' <summary>
    ''' Provides a modal dialog to change a power mode.
    ''' </summary>
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        Dim EditorForm As CPowerModeEditorForm

        If Not (context Is Nothing) AndAlso Not (context.Instance Is Nothing) AndAlso Not (provider Is Nothing) Then
            EditorService = DirectCast(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), System.Windows.Forms.Design.IWindowsFormsEditorService)
            If Not (EditorService Is Nothing) Then
                EditorForm = New CPowerModeEditorForm()
                EditorForm.Value = CType(value, ULong)

                If EditorForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    value = EditorForm.Value
                End If
                ' The form is disposed on every path that creates it; on any result other than OK
                ' the value passed in is returned unchanged.
                EditorForm.Dispose()
            End If
        End If

        Return value
    End Function

    ''' <summary>
    ''' Specifies that the editor uses a modal dialog.
    ''' </summary>
    Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As UITypeEditorEditStyle

        ' With no context or no instance, the base class decides the edit style.
        If Not (context Is Nothing) AndAlso Not (context.Instance Is Nothing) Then
            Return UITypeEditorEditStyle.Modal
        End If

        Return MyBase.GetEditStyle(context)
    End Function


End Class
