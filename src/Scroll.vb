Option Strict Off
Option Explicit On
	
Module Scroll
	'types
	Public Structure SCROLLINFO
		Dim cbSize As Integer
		Dim fMask As Integer
		Dim nMin As Integer
		Dim nMax As Integer
		Dim nPage As Integer
		Dim nPos As Integer
		Dim nTrackPos As Integer
	End Structure
	
	Public Declare Function GetScrollInfo Lib "user32" (ByVal hWnd As IntPtr, ByVal fnBar As Integer, ByRef lpsi As SCROLLINFO) As Integer
	
	Friend Enum ScrollBarDirection
        SB_HORZ = &H0
		SB_VERT = &H1
		SB_CTL = &H2
		SB_BOTH = &H3
	End Enum
	
	Friend Enum ScrollInfoMask
		SIF_RANGE = &H1
		SIF_PAGE = &H2
		SIF_POS = &H4
		SIF_DISABLENOSCROLL = &H8
		SIF_TRACKPOS = &H10
		SIF_ALL = (SIF_RANGE Or SIF_PAGE Or SIF_POS Or SIF_TRACKPOS)
	End Enum
	
	
	Friend Function GetScrollBarPos(ByVal hWnd As IntPtr, ByVal fnBar As Integer) As Integer
		
		Dim result As Integer
		Dim si As SCROLLINFO
		
		'def. value
		GetScrollBarPos = -1
		
		'Init SCROLLINFO
		si.cbSize = Len(si)
		si.fMask = ScrollInfoMask.SIF_ALL
		
		'call API to get values
        result = GetScrollInfo(hWnd, fnBar, si)

		'return value
		If result <> 0 Then GetScrollBarPos = si.nPos

	End Function
	
	Friend Function GetScrollBarMin(ByVal hWnd As IntPtr, ByVal fnBar As Integer) As Integer
		
		Dim result As Integer
		Dim si As SCROLLINFO
		
		'def. value
		GetScrollBarMin = -1
		
		'Init SCROLLINFO
		si.cbSize = Len(si)
		si.fMask = ScrollInfoMask.SIF_ALL
		
		'call API to get values
        result = GetScrollInfo(hWnd, fnBar, si)

		'return value
		If result <> 0 Then GetScrollBarMin = si.nMin
		
	End Function
	
	Friend Function GetScrollBarMax(ByVal hWnd As IntPtr, ByVal fnBar As Integer) As Integer
		
		Dim result As Integer
		Dim si As SCROLLINFO
		
		'def. value
		GetScrollBarMax = -1
		
		'Init SCROLLINFO
		si.cbSize = Len(si)
		si.fMask = ScrollInfoMask.SIF_ALL
		
		'call API to get values
        result = GetScrollInfo(hWnd, fnBar, si)

		'return value
		If result <> 0 Then GetScrollBarMax = si.nMax
		
	End Function
	
	Friend Function GetScrollBarPage(ByVal hWnd As IntPtr, ByVal fnBar As Integer) As Integer
		
		Dim result As Integer
		Dim si As SCROLLINFO
		
		'def. value
		GetScrollBarPage = -1
		
		'Init SCROLLINFO
		si.cbSize = Len(si)
		si.fMask = ScrollInfoMask.SIF_ALL
		
		'call API to get values
        result = GetScrollInfo(hWnd, fnBar, si)

		'return value
		If result <> 0 Then GetScrollBarPage = si.nPage
		
	End Function
	
	Friend Function GetScrollBarTrackPos(ByVal hWnd As IntPtr, ByVal fnBar As Integer) As Integer
		
		Dim result As Integer
		Dim si As SCROLLINFO
		
		'def. value
		GetScrollBarTrackPos = -1
		
		'Init SCROLLINFO
		si.cbSize = Len(si)
		si.fMask = ScrollInfoMask.SIF_ALL
		
		'call API to get values
        result = GetScrollInfo(hWnd, fnBar, si)

		'return value
		If result <> 0 Then GetScrollBarTrackPos = si.nTrackPos
		
	End Function
	
End Module
