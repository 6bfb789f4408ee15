' Property-grid editor that opens CTimerEditorForm modally to edit a ULong value. The edited value
' is returned only when the form closes with OK; otherwise the incoming value goes back unchanged.
' GetEditStyle asks for a modal editor under the same context checks EditValue makes.
Imports System.Drawing.Design

Public Class CTimerEditor
    Inherits UITypeEditor

    ''' <summary>
    ''' Only tested for Nothing: without an editor service, no form is shown.
    ''' </summary>
    Private service As System.Windows.Forms.Design.IWindowsFormsEditorService

    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        If Not context Is Nothing AndAlso Not context.Instance Is Nothing AndAlso Not provider Is Nothing Then
            service = provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService))
            If Not service Is Nothing Then
                Using frmTimer As New CTimerEditorForm
                ' A value that cannot convert to ULong throws here, before the form opens.
                frmTimer.Value = CULng(value)

                If frmTimer.ShowDialog = Windows.Forms.DialogResult.OK Then
                    value = frmTimer.Value
                End If
                End Using
            End If
        End If

        Return (value)

    End Function

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As UITypeEditorEditStyle
        If Not context Is Nothing AndAlso Not context.Instance Is Nothing Then
            Return UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function
End Class
