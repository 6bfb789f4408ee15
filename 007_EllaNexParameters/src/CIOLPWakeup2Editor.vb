' Edits the second wake-up ULong setting with the same form as the first, relabelling its two
' group boxes as wake-ups 3 and 4. GetEditStyle's Modal answer gives the grid a button. EditValue
' loads the value, shows the dialog, and returns the form's value on OK or the input untouched
' otherwise.
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Imports EllaNex.Bits

Public Class CIOLPWakeup2Editor
    Inherits UITypeEditor


#Region " Private Members "

    Private service As IWindowsFormsEditorService

#End Region

    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        If (Not (context Is Nothing) AndAlso Not (context.Instance Is Nothing) AndAlso Not (provider Is Nothing)) Then

            service = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
            If Not (service Is Nothing) Then
                Using form As New CIOWakeupEditorForm
                ' Captions are changed before the value is loaded and affect display only. The
                ' fields edited are still Condition1/IOPort1 and Condition2/IOPort2, as the form's
                ' Value property fixes them.
                form.Wakeup1GroupBox.Text = "Wake-up 3"
                form.Wakeup2GroupBox.Text = "Wake-up 4"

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
