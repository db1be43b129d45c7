' Keeps a module-wide stack of busy cursors that every form shares. Each Show call pushes a state
' and sets the form's cursor, and Cursor_ShowPrevious pops one and restores the cursor now on top,
' down to the default at slot 0, so calls should be paired.
Option Strict On
Option Explicit On
Module modMousePointerStack

	Private Enum enMousePtrs
		vbDefault
		vbArrowHourglass
		vbHourglass
	End Enum
	''' <summary>
	''' Pushed states live in slots 1 to _iMouseCursorStack; slot 0 is the base and is only ever set
	''' to vbDefault.
	''' </summary>
	Private _aenPreviousCursors() As enMousePtrs
	Private _iMouseCursorStack As Integer = 0
	Friend Sub Cursor_ShowHourglass(ByRef oCallingForm As System.Windows.Forms.Form)
		On Error Resume Next
		_iMouseCursorStack = _iMouseCursorStack + 1
		ReDim Preserve _aenPreviousCursors(_iMouseCursorStack)
		_aenPreviousCursors(_iMouseCursorStack) = enMousePtrs.vbHourglass
		oCallingForm.Cursor = System.Windows.Forms.Cursors.WaitCursor
	End Sub
	Friend Sub Cursor_ShowArrowHourglass(ByRef oCallingForm As System.Windows.Forms.Form)
		On Error Resume Next
		_iMouseCursorStack = _iMouseCursorStack + 1
		ReDim Preserve _aenPreviousCursors(_iMouseCursorStack)
		_aenPreviousCursors(_iMouseCursorStack) = enMousePtrs.vbArrowHourglass
		oCallingForm.Cursor = System.Windows.Forms.Cursors.AppStarting
	End Sub

	Friend Sub Cursor_ShowPrevious(ByRef oCallingForm As System.Windows.Forms.Form)
		On Error Resume Next
		' currently there is no way to return to a pervious cursor state.
		' surely if this isn't the default state the cursor is set to an hourglass, which should be the only
		_aenPreviousCursors(0) = enMousePtrs.vbDefault
		_iMouseCursorStack = _iMouseCursorStack - 1
		' Extra pops stop at zero, so the cursor falls back to Default instead of indexing below
		' the array. Example: hourglass then arrow-hourglass gives count 2; two pops show
		' WaitCursor, then Default.
		If _iMouseCursorStack < 0 Then
			_iMouseCursorStack = 0
		Else
			ReDim Preserve _aenPreviousCursors(_iMouseCursorStack)
		End If
		oCallingForm.Cursor = MousePointerFromEnum(_aenPreviousCursors(_iMouseCursorStack))
	End Sub

	Private Function MousePointerFromEnum(ByVal enMousePtr As enMousePtrs) As System.Windows.Forms.Cursor
		On Error Resume Next
		Select Case enMousePtr
			Case enMousePtrs.vbDefault
				MousePointerFromEnum = System.Windows.Forms.Cursors.Default
			Case enMousePtrs.vbArrowHourglass
				MousePointerFromEnum = System.Windows.Forms.Cursors.AppStarting
			Case enMousePtrs.vbHourglass
				MousePointerFromEnum = System.Windows.Forms.Cursors.WaitCursor
			Case Else
				MousePointerFromEnum = System.Windows.Forms.Cursors.Default
		End Select

	End Function


End Module
