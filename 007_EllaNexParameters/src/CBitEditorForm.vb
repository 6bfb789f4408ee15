Imports System.Drawing.Design
Imports System.Windows.Forms.Design

''' <summary>
''' Checklist dialog where item 0 is "(All)" and item n (n ≥ 1) stands for bit n-1 of Value.
''' </summary>
Public Class CBitEditorForm

#Region "Properties"

	Public Property Value() As ULong
		Get
			' Decimal keeps 64 doublings exact. The result converts to ULong on return, so
			' more than 64 bit items would overflow that conversion.
			Dim lValue As Decimal
			' Reads from the highest bit down, doubling each step. With three bit items and
			' items 1 and 3 checked, the running value is 1, then 2, then 5.
			For lItemIndex As Integer = BitsCheckedListBox.Items.Count - 2 To 0 Step -1
				lValue = lValue * 2
                   If BitsCheckedListBox.GetItemChecked(lItemIndex + 1) Then
					lValue += 1
				End If
			Next
			Return lValue
		End Get

		Set(ByVal Value As ULong)
			' Each pass takes the lowest remaining bit for the next item. Bits above the last
			' item are dropped, so 13 with three bit items shows as 5 and reads back as 5.
			Dim lValue As Decimal = Value
			For lItemIndex As Integer = 0 To BitsCheckedListBox.Items.Count - 2
                   ' Each SetItemChecked raises ItemCheck, which also brings "(All)" up to date.
                   BitsCheckedListBox.SetItemChecked(lItemIndex + 1, Not (lValue Mod 2 = 0))
				lValue = Decimal.Floor(lValue / 2)
			Next

		End Set
	End Property
#End Region

       ''' <summary>
       ''' True only while "(All)" is being set from the other items, so that item's own ItemCheck
       ''' is ignored.
       ''' </summary>
       Private mUpdatingAllFlag As Boolean

#Region "Item Check Handlers"

       Private Sub BitCheckCheckedListBox_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles BitsCheckedListBox.ItemCheck
           HandleAllItemInCheckedListBox(BitsCheckedListBox, e)
       End Sub

	Protected Sub HandleAllItemInCheckedListBox(ByVal MyCheckedListBox As CheckedListBox, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
		' This method handles a CheckedListBox in this form where the first item is the 'all'
		' checkbox, that should be checked/unchecked when all/no items in the list are 
		' checked/unchecked. If the 'all' item is set to be unchecked/checked, then all list
		' items should get the same state. 
		'
		' This method thus makes the 'all' checkbox behave as follows:
		' - If all items in the list are checked, then the 'all' checkbox is checked.
		' - If no items in the list are checked, then the 'all' checkbox is unchecked.
		' - If the 'all' checkbox is checked/unchecked, then all list items should get the same state.
		' - The 'all' checkbox is in an indeterminate state in any other case.
		'
		' This method should be called by the ItemCheck event handler of the CheckedListBox just
		' before code specific to the list contained in the CheckedListBox.

		If mUpdatingAllFlag Then
			' We are already handling the All case.  Converting states of other boxes can cause
			' a second ItemCheck event to be raised.  We can thus safely return.
			Return

		ElseIf e.Index = 0 Then
			' All items checkbox (first item) was clicked by user or programmatically.
			' Set all others boxes to the new state if the event does not result in another
			' indeterminate state.
			If e.NewValue <> CheckState.Indeterminate Then

				' Iterate all checkboxes that follow and set them to the equivalent state as 
				' the All checkbox.
				Dim lItemIndex As Integer
				' Each of these raises ItemCheck for a bit item, which recalculates "(All)".
				' Those interim states are overwritten when this event's NewValue is committed
				' after the handler returns.
				For lItemIndex = 1 To MyCheckedListBox.Items.Count - 1
					MyCheckedListBox.SetItemChecked(lItemIndex, e.NewValue = CheckState.Checked)
				Next
			End If

		Else

			' An individual item was clicked.
			' Determine new required state of All checkbox
			' by iterating all checkboxes that follow.
			Dim lAllChecked As Boolean = True
			Dim lAllUnchecked As Boolean = True

			For lItemIndex As Integer = 1 To MyCheckedListBox.Items.Count - 1
				' The item being changed does not have its new state yet, so the new
				' value from the event is used for it instead of its current state.
				If lItemIndex = e.Index Then
					If e.NewValue = CheckState.Checked Then
						lAllUnchecked = False
					Else
						lAllChecked = False
					End If

				Else
					If MyCheckedListBox.GetItemChecked(lItemIndex) Then
						lAllUnchecked = False
					Else
						lAllChecked = False
					End If
				End If
			Next

			' Set the global checkbox to the new state
			mUpdatingAllFlag = True
			If lAllChecked Then
				MyCheckedListBox.SetItemCheckState(0, CheckState.Checked)
			ElseIf lAllUnchecked Then
				MyCheckedListBox.SetItemCheckState(0, CheckState.Unchecked)
			Else
				MyCheckedListBox.SetItemCheckState(0, CheckState.Indeterminate)
			End If
			mUpdatingAllFlag = False

		End If

	End Sub

#End Region


End Class
