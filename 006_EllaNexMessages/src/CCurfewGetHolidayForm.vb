' A dialog where the user ticks months of the year in a twelve-item checked list, apparently
' January first. The ItemCheck handler keeps the choice to at most six months lying in two
' adjacent quarters. GetBaseMonth finds the first of those quarters. MonthBase and Months report
' that quarter's start and the chosen months as bits counted from it.
Imports System.Windows.Forms


Public Class CCurfewGetHolidayForm

    Public ReadOnly Property MonthBase() As String
        Get
            ' Static, so the array is built once and shared by every call. It is indexed by the
            ' quarter number from GetBaseMonth.
            Static bases() As String = {"jan", "apr", "jul", "oct"}
            Dim basenumber As Integer = GetBaseMonth()
            If basenumber < 0 Then
                ' Returned when GetBaseMonth finds no valid pair of quarters, including when
                ' nothing is checked.
                Return "???"
            Else
                Return bases(basenumber)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Bit i stands for the i-th month counted from the base quarter's first month. For example,
    ''' with base 3 (October), i = 3 wraps to index 0 (January) and sets bit 3 (value 8).
    ''' </summary>
    Public ReadOnly Property Months() As Integer
        Get
            Dim base As Integer = GetBaseMonth()
            Dim i As Integer
            Dim result As Integer = 0
            For i = 0 To 5
                Dim MonthIndex As Integer = (base * 3 + i) Mod 12
                If MonthCheckedListBox.GetItemChecked(MonthIndex) Then
                    result = result Or (1 << i)
                End If
            Next
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Returns the quarter q whose ticks all lie in q and q+1 (mod 4): both quarters not in that
    ''' pair must be empty. The checks run in order, so ticks in quarter 0 only give 0, not 3. Ticks
    ''' in quarters 3 and 0 fail the first test and match the last.
    ''' </summary>
    Private Function GetBaseMonth() As Integer
        Dim MonthInQuarter As Integer
        Dim QuarterChecked(3) As Boolean
        For Quarter As Integer = 0 To 3
            For MonthInQuarter = 0 To 2
                If MonthCheckedListBox.GetItemChecked(Quarter * 3 + MonthInQuarter) Then
                    QuarterChecked(Quarter) = True
                End If
            Next
        Next
        If QuarterChecked(0) AndAlso (Not QuarterChecked(2)) AndAlso (Not QuarterChecked(3)) Then
            Return 0
        ElseIf QuarterChecked(1) AndAlso (Not QuarterChecked(0)) AndAlso (Not QuarterChecked(3)) Then
            Return 1
        ElseIf QuarterChecked(2) AndAlso (Not QuarterChecked(0)) AndAlso (Not QuarterChecked(1)) Then
            Return 2
        ElseIf QuarterChecked(3) AndAlso (Not QuarterChecked(1)) AndAlso (Not QuarterChecked(2)) Then
            Return 3
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' ItemCheck is raised before the item's state changes. So GetItemChecked and CheckedIndices
    ''' still show the old state, and setting e.NewValue rejects the click.
    ''' </summary>
    Private Sub MonthCheckedListBox_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles MonthCheckedListBox.ItemCheck
        If e.NewValue = CheckState.Checked Then
            Dim QuarterChecked(3) As Boolean
            Dim MonthIndex As Integer
            For MonthIndex = 0 To 11
                If Me.MonthCheckedListBox.GetItemChecked(MonthIndex) Then
                    QuarterChecked(MonthIndex \ 3) = True
                End If
            Next
            ' With six already ticked, a seventh is refused. This keeps the choice within six
            ' bits.
            If Me.MonthCheckedListBox.CheckedIndices.Count >= 6 Then
                MessageBox.Show("Up to 6 months may be selected.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.NewValue = CheckState.Unchecked
            Else
                ' Blocking opposite quarters (0 with 2, 1 with 3) means ticks can span only two
                ' adjacent quarters. That is the case GetBaseMonth expects.
                Select Case (e.Index \ 3)
                    Case 0
                        If QuarterChecked(2) Then
                            MessageBox.Show("January, February, or March cannot be selected" & vbCr & _
                                            "if July, August, or September are selected.", Me.Text, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.NewValue = CheckState.Unchecked
                        End If
                    Case 1
                        If QuarterChecked(3) Then
                            MessageBox.Show("April, May or June cannot be selected" & vbCr & _
                                            "if October, November, or December are selected.", Me.Text, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.NewValue = CheckState.Unchecked
                        End If
                    Case 2
                        If QuarterChecked(0) Then
                            MessageBox.Show("July, August, or September cannot be selected" & vbCr & _
                                            "if January, February, or March are selected.", Me.Text, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.NewValue = CheckState.Unchecked
                        End If
                    Case 3
                        If QuarterChecked(1) Then
                            MessageBox.Show("October, November, or December cannot be selected" & vbCr & _
                                            "if April, May or June are selected.", Me.Text, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.NewValue = CheckState.Unchecked
                        End If
                End Select
            End If
        End If
        ' CheckedIndices does not yet include this change, so the count is adjusted by the pending
        ' change. For example, unticking the only ticked month gives 1 - 1 = 0, which disables OK.
        Dim CheckedCount As Integer = Me.MonthCheckedListBox.CheckedIndices.Count
        If e.CurrentValue = CheckState.Unchecked AndAlso e.NewValue = CheckState.Checked Then
            CheckedCount += 1
        ElseIf e.CurrentValue = CheckState.Checked AndAlso e.NewValue = CheckState.Unchecked Then
            CheckedCount -= 1
        End If
        Me.OK_Button.Enabled = (CheckedCount > 0)
    End Sub
End Class
