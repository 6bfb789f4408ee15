Option Strict On
Option Explicit On

Public Class BitEditorForm

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Item 0 is the "(All)" entry, so bit n of the value maps to list item n + 1. A Decimal
    ''' accumulator holds all 64 bits without overflowing.
    ''' </summary>
    Public Property Value() As ULong
        Get
            Dim Accumulator As Decimal = 0
            ' Builds the value from the highest bit down, doubling at each step. For example, with
            ' items (All), 0, 1, 2 and only "0" and "2" checked, the result is 5. With no bit
            ' items the loop is skipped and 0 is returned.
            For i = BitsCheckedListBox.Items.Count - 2 To 0 Step -1
                Accumulator = Accumulator * 2
                If BitsCheckedListBox.GetItemChecked(i + 1) Then
                    Accumulator = Accumulator + 1
                End If
            Next i
            Return Convert.ToUInt64(Accumulator)
        End Get
        Set(ByVal Value As ULong)
            'Set each bit to represent the number.
            Dim Remaining As Decimal = CDec(Value)
            For i = 0 To BitsCheckedListBox.Items.Count - 2
                ' Each call raises ItemCheck, which keeps "(All)" in step. Bits above the last
                ' item are dropped.
                BitsCheckedListBox.SetItemChecked(i + 1, (Remaining Mod 2) <> 0)
                Remaining = Decimal.Floor(Remaining / 2)
            Next
        End Set
    End Property

    ''' <summary>
    ''' Set while this handler changes item 0 itself, so that change is not taken as the user
    ''' toggling All.
    ''' </summary>
    Private Blocker As Boolean

    Private Sub BitCheckCheckedListBox_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles BitsCheckedListBox.ItemCheck
        'High level management of the All item in the check box
        HandleAllItemInCheckedListBox(BitsCheckedListBox, e)
    End Sub

    Protected Sub HandleAllItemInCheckedListBox(ByVal MyCheckedListBox As System.Windows.Forms.CheckedListBox, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        If Not Blocker Then
            If e.Index = 0 Then
                'All is checked/unchecked
                If e.NewValue <> CheckState.Indeterminate Then
                    'All is being checked, so check all the other items.
                    'All is being unchecked, so uncheck all other items.
                    For i = 1 To MyCheckedListBox.Items.Count - 1
                        ' Each call re-enters this handler for item i. Item 0 still ends at
                        ' e.NewValue, because that is applied after this handler returns.
                        MyCheckedListBox.SetItemChecked(i, e.NewValue = CheckState.Checked)
                    Next
                End If
            Else
                'One of the items is changing and NewValue is what the
                'value is changing to.
                Dim blnAll As Boolean = True
                Dim blnNone As Boolean = True
                For i As Integer = 1 To MyCheckedListBox.Items.Count - 1
                    ' During ItemCheck the item still shows its old state, so the incoming
                    ' NewValue is used for it.
                    If i = e.Index Then
                        'Look at the NewValue of what is being changed
                        If e.NewValue = CheckState.Checked Then
                            blnNone = False
                        Else
                            blnAll = False
                        End If
                    ElseIf MyCheckedListBox.GetItemChecked(i) Then
                        'Use the checked value
                        blnNone = False
                    Else
                        'Use the checked value
                        blnAll = False
                    End If
                Next
                'This will temporarily turn off checking the All 
                'item during the click event
                Blocker = True
                If blnAll Then
                    MyCheckedListBox.SetItemCheckState(0, CheckState.Checked)
                ElseIf blnNone Then
                    MyCheckedListBox.SetItemCheckState(0, CheckState.Unchecked)
                Else
                    MyCheckedListBox.SetItemCheckState(0, CheckState.Indeterminate)
                End If
                Blocker = False
            End If
        End If
    End Sub


End Class 'BitEditorForm
