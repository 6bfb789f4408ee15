' Supplies a modal editor for a numeric transformer value: EditValue converts the current value to
' ULong and shows it in a CTransformerEditorForm dialog. It returns the dialog's value only when
' the user confirms with OK, and otherwise returns the incoming value unchanged.
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design

Public Class CDataTransformerEditor ' CDataTransformerEditor

    Inherits UITypeEditor            ' CDataTransformerEditor

    Private service As IWindowsFormsEditorService

    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object

        ' Without a context, an instance or a provider nothing can be edited, so the value passes
        ' back untouched.
        If ((context Is Nothing) OrElse (context.Instance Is Nothing) OrElse (provider Is Nothing)) Then Return value       ' Test for valid arguments

        service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), IWindowsFormsEditorService)

        ' The dialog opens only when the host supplies the Windows Forms editor service.
        If Not (service Is Nothing) Then

            Using e As New CTransformerEditorForm       ' Create editor

            e.Value = CULng(value)                      ' Show current value

            If (e.ShowDialog = DialogResult.OK) Then value = e.Value                     ' Editor return value if OK

            End Using

        End If

        Return value

    End Function

    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle

        ' Modal style gives the property grid an ellipsis button; without a context the base style
        ' is used.
        If ((context Is Nothing) OrElse (context.Instance Is Nothing)) Then Return MyBase.GetEditStyle(context)

        Return UITypeEditorEditStyle.Modal

    End Function

End Class
