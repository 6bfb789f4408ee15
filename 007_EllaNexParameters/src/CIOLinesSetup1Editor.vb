' Opens the lines editor form as a modal dialog from a property grid for a ULong setting.
' EditValue hands the current number to the form and returns the form's number only when the user
' confirms with OK. On cancel, or with a missing context, instance, provider or editor service,
' the original value is returned. GetEditStyle asks for Modal only when a component instance is
' present.
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Imports EllaNex.Bits

Public Class CIOLinesSetup1Editor
    Inherits UITypeEditor

#Region " Private Members "

    Private service As IWindowsFormsEditorService

#End Region

    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        If (Not (context Is Nothing) AndAlso Not (context.Instance Is Nothing) AndAlso Not (provider Is Nothing)) Then

            service = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
            If Not (service Is Nothing) Then
                Using form As New CIOLinesEditorForm
                ' Under Visual Basic conversion, a Nothing value becomes 0 here, and a boxed value
                ' of another numeric type is converted to ULong.
                form.Value = CType(value, ULong)

                If (form.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                    value = form.Value
                End If
                End Using
            End If
        End If

        Return value
    End Function

    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        If (Not (context Is Nothing) AndAlso Not (context.Instance Is Nothing)) Then
            Return UITypeEditorEditStyle.Modal
        End If

        Return MyBase.GetEditStyle(context)
    End Function

End Class
