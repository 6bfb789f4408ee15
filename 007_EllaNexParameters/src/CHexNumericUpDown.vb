' Parses typed hexadecimal text base 16 as an unsigned 32-bit number and shows the value back
' masked to 32 bits, while decimal mode falls through to the base control.
Option Strict On

Imports EllaNex.Utilities

Public Class CHexNumericUpDown
    Inherits NumericUpDown

    Protected Overrides Sub ValidateEditText()
        If Me.Hexadecimal Then
            Me.HexParseEditText()
            Me.UpdateEditText()
        Else
            MyBase.ValidateEditText()
        End If
    End Sub

    Protected Overrides Sub UpdateEditText()
        If Me.Hexadecimal Then
            If (Me.UserEdit = True) Then
                Me.HexParseEditText()
            End If
            If (Me.Text IsNot Nothing AndAlso Me.Text.Length > 0) Then
                Me.ChangingText = True
                ' The mask shows negatives as their 32-bit pattern: -1 gives 4294967295, displayed
                ' as FFFFFFFF.
                Me.Text = String.Format("{0:X}", Convert.ToInt64(Me.Value) And &HFFFFFFFFL)
            End If
        Else
            MyBase.UpdateEditText()
        End If
    End Sub

    Private Sub HexParseEditText()
        ' Non-hex text or more than eight digits makes the conversion throw, which is swallowed
        ' here.
        Try
            If (Me.Text IsNot Nothing AndAlso Me.Text.Length > 0) Then
                Me.Value = CType(CUtilities.UInt32ToInt32(Convert.ToUInt32(Me.Text, 16)), Decimal)
            End If
        Catch
            ' Leave the value unchanged
        Finally
            Me.UserEdit = False
        End Try
    End Sub
End Class
