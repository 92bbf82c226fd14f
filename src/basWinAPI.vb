' Declares Win32 window, message, version and font APIs with the native structures they marshal,
' plus thin wrappers the rest of the program calls. The child-window wrappers hand callbacks in
' basCAD処理 to EnumChildWindows, which runs them synchronously, once per child window, before
' returning. GetOS queries the platform once and caches it in module-level fields for later calls.
' SendMessageCDS packs a string into a COPYDATASTRUCT, encoded as UTF-16 or Shift-JIS depending on
' gbln2007以降, and delivers it to another window with WM_COPYDATA.
Option Strict Off
Option Explicit On

Module basWinAPI

	''' <summary>
	''' Field order and sizes follow the native WINDOWPLACEMENT layout, so the members must not be
	''' reordered or retyped.
	''' </summary>
	Public Structure WINDOWPLACEMENT
		Dim length As Integer
		Dim flags As Integer
		Dim showCmd As Integer
		Dim ptMinPosition As tagPOINT
		Dim ptMaxPosition As tagPOINT
		Dim rcNormalPosition As RECT
	End Structure

    Public Structure tagPOINT
        Dim X As Integer
        Dim Y As Integer
    End Structure

    ''' <summary>
    ''' dwData and lpData are pointer-sized, matching the COPYDATASTRUCT layout of the process.
    ''' </summary>
    Public Structure tagCOPYDATASTRUCT
        Dim dwData As IntPtr
        Dim cbData As Integer
        Dim lpData As IntPtr
    End Structure

	Public Structure RECT
		Dim left_Renamed As Integer
		Dim top As Integer
		Dim right_Renamed As Integer
		Dim bottom As Integer
	End Structure

	Public Const VER_PLATFORM_WIN32_WINDOWS As Short = 1
	Public Const VER_PLATFORM_WIN32_NT As Short = 2

	Public Declare Function GetInputState Lib "USER32" () As Integer
	''' <summary>
	''' Layout matches the ANSI OSVERSIONINFO: five 32-bit fields, then a 128-character service-pack
	''' text buffer.
	''' </summary>
	Public Structure OSVERSIONINFO
		Dim dwOSVersionInfoSize As Integer
		Dim dwMajorVersion As Integer
		Dim dwMinorVersion As Integer
		Dim dwBuildNumber As Integer
		Dim dwPlatformId As Integer
		''' <summary>
		''' The fixed-length marshaling places 128 characters inline in the structure, not a
		''' pointer, which is what the native call expects.
		''' </summary>
		<VBFixedString(128), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=128)> Public szCSDVersion() As Char
	End Structure

	Public Declare Function GetVersionExA Lib "kernel32" (ByRef verinfo As OSVERSIONINFO) As Integer
	Public Declare Function GetVersionExW Lib "kernel32" (ByRef verinfo As OSVERSIONINFO) As Integer
	''' <summary>
	''' Set after the first GetOS call so that later calls return the cached platform id without
	''' querying the system again.
	''' </summary>
	Private gblnGetOS As Boolean
	Private gstrOSVer As OSVERSIONINFO

	Public Declare Function GetDesktopWindow Lib "USER32" () As Integer
	Public Const GW_CHILD As Short = 5

	Public Const GW_HWNDFIRST As Short = 0
	Public Const GW_HWNDLAST As Short = 1
	Public Const GW_HWNDNEXT As Short = 2
	Public Const GW_HWNDPREV As Short = 3
	Public Declare Function GetWindow Lib "USER32" (ByVal hWnd As Integer, ByVal wCmd As Integer) As Integer
    ''' <summary>
    ''' The caller passes a string already sized to at least cch characters, which the API fills in;
    ''' the return value is the number of characters copied.
    ''' </summary>
    Public Declare Auto Function GetWindowText Lib "USER32" Alias "GetWindowText" (ByVal hWnd As IntPtr, ByVal lpString As String, ByVal cch As Integer) As Integer
    Public Declare Auto Function GetWindowTextLength Lib "USER32" Alias "GetWindowTextLength" (ByVal hWnd As IntPtr) As Integer
    Public Declare Auto Function GetClassName Lib "USER32" Alias "GetClassName" (ByVal hWnd As IntPtr, ByVal lpString As String, ByVal cch As Integer) As Integer
	''' <summary>
	''' Per EnumWindows rules, the callback returns True to keep enumerating and False to stop
	''' early.
	''' </summary>
	Public Delegate Function EnumProcDelegate(ByVal hWnd As Integer, ByRef lParam As Boolean) As Boolean
    Public Declare Function EnumWindows Lib "USER32" (ByVal hWnd As EnumProcDelegate, ByRef lParam As Boolean) As Integer

    Public Delegate Function EnumChildProcDelegate(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean

	Public Declare Function EnumChildWindows Lib "USER32" (ByVal hWndParent As Integer, ByVal lpEnumFunc As EnumChildProcDelegate, ByVal lParam As Integer) As Integer

    Public Declare Auto Function SendMessage Lib "USER32" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    ''' <summary>
    ''' Same native entry as SendMessage, but lParam is marshaled as a string pointer for messages
    ''' that take text.
    ''' </summary>
    Public Declare Auto Function SendMessageString Lib "USER32" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As String) As Integer
    Public Declare Auto Function PostMessage Lib "user32.dll" Alias "PostMessage" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Public Const WM_GETTEXT As Short = &HD&
    Public Const WM_GETTEXTLENGTH As Short = &HE&
    Public Const WM_COPYDATA As Short = &H4A
    Public Const WM_NULL As Short = &H0&
	Public Const SW_RESTORE As Short = 9
	Public Const SW_SHOWNORMAL As Short = 1
	Public Const SW_SHOWMINIMIZED As Short = 2
    Public Const SW_SHOWMAXIMIZED As Short = 3

	Public Declare Function ShowWindow Lib "USER32" (ByVal hWnd As Integer, ByVal wCmd As Integer) As Integer
	Public Declare Function IsIconic Lib "user32.dll" (ByVal hWnd As Integer) As Integer
	Public Const HWND_TOP As Short = 0
	Public Const HWND_BOTTOM As Short = 1
	Public Const HWND_TOPMOST As Short = -1
	Public Const HWND_NOTOPMOST As Short = -2
	''' <summary>
	''' The SWP_ values are bit flags meant to be combined with Or, e.g. SWP_NOSIZE Or SWP_NOMOVE =
	''' &amp;H3 changes only the z-order.
	''' </summary>
	Public Const SWP_NOSIZE As Short = &H1s
	Public Const SWP_NOMOVE As Short = &H2s
	Public Const SWP_NOZORDER As Short = &H4s
	Public Const SWP_NOREDRAW As Short = &H8s
	Public Const SWP_NOACTIVATE As Short = &H10s
	Public Const SWP_FRAMECHANGED As Short = &H20s
	Public Const SWP_SHOWWINDOW As Short = &H40s
	Public Const SWP_HIDEWINDOW As Short = &H80s
	Public Const SWP_NOCOPYBITS As Short = &H100s
	Public Const SWP_NOOWNERZORDER As Short = &H200s
	Public Const SWP_NOSENDCHANGING As Short = &H400s
	''' <summary>
	''' Position and size arguments are Short, so each coordinate must fit in -32768 to 32767.
	''' </summary>
	Public Declare Function SetWindowPos Lib "USER32" (ByVal hWnd As Integer, ByVal hwndinsert As Integer, ByVal intX As Short, ByVal intY As Short, ByVal intcX As Short, ByVal intcY As Short, ByVal lngUINT As Integer) As Integer
	Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

	''' <summary>
	''' Mirrors the native LOGFONT: five 32-bit fields, eight single-byte fields, then the face-name
	''' byte buffer.
	''' </summary>
	Public Structure LOGFONT
		Dim lfHeight As Integer
		Dim lfWidth As Integer
		Dim lfEscapement As Integer
		Dim lfOrientation As Integer
        Dim lfWeight As Integer
        Dim lfItalic As Byte
        Dim lfUnderline As Byte
        Dim lfStrikeOut As Byte
        Dim lfCharSet As Byte
        Dim lfOutPrecision As Byte
        Dim lfClipPrecision As Byte
        Dim lfQuality As Byte
        Dim lfPitchAndFamily As Byte
        <VBFixedArray(LF_FACESIZE)> Public lfFaceName() As Byte
		''' <summary>
		''' Call before filling lfFaceName, because a structure created without this call has no
		''' array. ReDim with LF_FACESIZE as upper bound gives indices 0 through 32.
		''' </summary>
		Public Sub Initialize()
			ReDim lfFaceName(LF_FACESIZE)
		End Sub
	End Structure

    Public Const LF_FACESIZE As Short = 32
    Public Const LF_FULLFACESIZE As Short = 64
	Public Const FW_DONTCARE As Short = 0
	Public Const FW_THIN As Short = 100
	Public Const FW_EXTRALIGHT As Short = 200
	Public Const FW_ULTRALIGHT As Short = 200
	Public Const FW_LIGHT As Short = 300
	Public Const FW_NORMAL As Short = 400
	Public Const FW_REGULAR As Short = 400
	Public Const FW_MEDIUM As Short = 500
	Public Const FW_SEMIBOLD As Short = 600
	Public Const FW_DEMIBOLD As Short = 600
	Public Const FW_BOLD As Short = 700
	Public Const FW_EXTRABOLD As Short = 800
	Public Const FW_ULTRABOLD As Short = 800
	Public Const FW_HEAVY As Short = 900
	Public Const FW_BLACK As Short = 900
	Public Const ANSI_CHARSET As Short = 0
    Public Const DEFAULT_CHARSET As Short = 1
    Public Const SYMBOL_CHARSET As Short = 2
	Public Const SHIFTJIS_CHARSET As Short = 128
	Public Const OEM_CHARSET As Short = 255
	Public Const OUT_DEFAULT_PRECIS As Short = 0
	Public Const OUT_STRING_PRECIS As Short = 1
    Public Const OUT_CHARACTER_PRECIS As Short = 2
	Public Const OUT_STROKE_PRECIS As Short = 3
	Public Const OUT_TT_PRECIS As Short = 4
	Public Const OUT_DEVICE_PRECIS As Short = 5
    Public Const OUT_RASTER_PRECIS As Short = 6
	Public Const OUT_TT_ONLY_PRECIS As Short = 7
    Public Const OUT_OUTLINE_PRECIS As Short = 8
	Public Const CLIP_DEFAULT_PRECIS As Short = 0
	Public Const CLIP_CHARACTER_PRECIS As Short = 1
	Public Const CLIP_STROKE_PRECIS As Short = 2
    Public Const CLIP_LH_ANGLES As Short = &H10S
    Public Const CLIP_TT_ALWAYS As Short = &H20S
    Public Const CLIP_EMBEDDED As Short = &H80S
    Public Const CLIP_MASK As Short = &HFS
    Public Const DEFAULT_QUALITY As Short = 0
    Public Const DRAFT_QUALITY As Short = 1
	Public Const PROOF_QUALITY As Short = 2
	Public Const DEVICE_FONTTYPE As Short = 2
	Public Const RASTER_FONTTYPE As Short = 1
	Public Const TRUETYPE_FONTTYPE As Short = 4

    Public Structure NEWTEXTMETRIC
		Dim tmHeight As Integer
		Dim tmAscent As Integer
		Dim tmDescent As Integer
		Dim tmInternalLeading As Integer
		Dim tmExternalLeading As Integer
		Dim tmAveCharWidth As Integer
		Dim tmMaxCharWidth As Integer
		Dim tmWeight As Integer
		Dim tmOverhang As Integer
		Dim tmDigitizedAspectX As Integer
		Dim tmDigitizedAspectY As Integer
		Dim tmFirstChar As Byte
		Dim tmLastChar As Byte
		Dim tmDefaultChar As Byte
		Dim tmBreakChar As Byte
		Dim tmItalic As Byte
		Dim tmUnderlined As Byte
		Dim tmStruckOut As Byte
		Dim tmPitchAndFamily As Byte
		Dim tmCharSet As Byte
		Dim ntmFlags As Integer
		Dim ntmSizeEM As Integer
		Dim ntmCellHeight As Integer
		Dim ntmAveWidth As Integer
	End Structure

	''' <summary>
	''' Returns VER_PLATFORM_WIN32_NT or VER_PLATFORM_WIN32_WINDOWS. On a zero (failed) return from
	''' either API, the platform id falls back to WIN32_WINDOWS.
	''' </summary>
	Public Function GetOS() As Integer
        If gblnGetOS = False Then
            Dim lngStatus As Integer
            ' Errors are swallowed so that a failure of the ANSI entry point can be detected
            ' through Err and retried with the wide one.
            On Error Resume Next
            lngStatus = GetVersionExA(gstrOSVer)
            If lngStatus = 0 Then
                gstrOSVer.dwPlatformId = VER_PLATFORM_WIN32_WINDOWS
            End If
            ' Reached only when calling GetVersionExA raised an error, not when it merely returned
            ' zero; the wide call then refills the same cached structure.
            If Err.Number Then
                lngStatus = GetVersionExW(gstrOSVer)
                If lngStatus = 0 Then
                    gstrOSVer.dwPlatformId = VER_PLATFORM_WIN32_WINDOWS
                End If
            End If

            ' Set after either outcome, so a failed query is still cached and never retried.
            gblnGetOS = True
        End If
        GetOS = gstrOSVer.dwPlatformId

    End Function

    ''' <summary>
    ''' Converts IsIconic's nonzero/zero result into True when the window is minimized and False
    ''' otherwise.
    ''' </summary>
    Public Function IsIcon(ByRef hWnd As Integer) As Boolean
		Dim lngStatus As Integer
		lngStatus = IsIconic(hWnd)
		If lngStatus = 0 Then IsIcon = False Else IsIcon = True
	End Function

	''' <summary>
	''' ShowWindow returns nonzero when the window was visible before the call, so True reports its
	''' earlier visibility, not whether the command worked.
	''' </summary>
	Public Function ShowW(ByRef hWnd As Integer, ByRef wCmd As Integer) As Boolean
        Dim X As Integer
        X = ShowWindow(hWnd, wCmd)
		If X = 0 Then
			ShowW = False
		Else
			ShowW = True
		End If

	End Function

	''' <summary>
	''' EnumChildWindows calls basCAD処理.EnumChildComProc once per descendant of hWndParent, passing
	''' lParam 0. The function returns True whatever the enumeration result.
	''' </summary>
	Public Function EnumChildComW(ByRef hWndParent As Integer) As Boolean
		Dim x As Integer
        ' The delegate made by AddressOf stays alive for the whole synchronous call, which is the
        ' only time native code calls it.
        x = EnumChildWindows(hWndParent, AddressOf basCAD処理.EnumChildComProc, 0)
		EnumChildComW = True
	End Function

	''' <summary>
	''' Same pattern as EnumChildComW, using the EnumChildTexProc callback; it also always returns
	''' True.
	''' </summary>
	Public Function EnumChildTexW(ByRef hWndParent As Integer) As Boolean
		Dim x As Integer
        x = EnumChildWindows(hWndParent, AddressOf basCAD処理.EnumChildTexProc, 0)
		EnumChildTexW = True
	End Function

	''' <summary>
	''' Walks the children of hWndParent with the ZumenOpen callback; the function returns True
	''' whatever EnumChildWindows reports.
	''' </summary>
	Public Function 図面オープン(ByRef hWndParent As Integer) As Boolean
        Dim x As Integer
        x = EnumChildWindows(hWndParent, AddressOf basCAD処理.ZumenOpen, 0)
		図面オープン = True
	End Function

	''' <summary>
	''' Walks the children of hWndParent with the kozumen callback and always returns True.
	''' </summary>
	Public Function 子図面(ByRef hWndParent As Integer) As Boolean
		Dim x As Integer
        x = EnumChildWindows(hWndParent, AddressOf basCAD処理.kozumen, 0)
		子図面 = True
	End Function

	''' <summary>
	''' Walks the children of hWndParent with the kozumenretu callback and always returns True.
	''' </summary>
	Public Function 子図面列挙(ByRef hWndParent As Integer) As Boolean
		Dim x As Integer
        x = EnumChildWindows(hWndParent, AddressOf basCAD処理.kozumenretu, 0)
		子図面列挙 = True
	End Function

	''' <summary>
	''' wCmd takes one of the GW_ values, e.g. GW_CHILD (5) for the first child or GW_HWNDNEXT (2)
	''' for the next sibling; the result is 0 when no such window exists.
	''' </summary>
	Public Function GetW(ByRef hWnd As Integer, ByRef wCmd As Integer) As Integer
		GetW = GetWindow(hWnd, wCmd)
	End Function
	Public Function GetDesktopW() As Integer
		GetDesktopW = GetDesktopWindow()
	End Function

	''' <summary>
	''' Blocks the calling thread, including any UI message loop on it, for the given milliseconds.
	''' </summary>
	Public Sub SleepWait(ByRef dwMilliseconds As Integer)
		Sleep(dwMilliseconds)
	End Sub

	Public Class SendMessageCDS
        <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="SendMessage", CharSet:=System.Runtime.InteropServices.CharSet.Auto)>
        Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As IntPtr, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
        End Function
		''' <summary>
		''' Sends Message to hWnd as WM_COPYDATA, with dwData 1 and the encoded bytes, including a
		''' terminating null, as the payload.
		''' </summary>
		Public Sub SendMessage(ByVal hWnd As IntPtr, ByVal Message As String)
			Dim info As tagCOPYDATASTRUCT
            Dim result As Integer
            Dim arrByte() As Byte
            Dim intMessage As Integer
            Dim gch As System.Runtime.InteropServices.GCHandle
            Dim gch2 As System.Runtime.InteropServices.GCHandle
            Dim cdsAddr As IntPtr
            Dim messageAddr As IntPtr

            ' The appended null makes the receiver see a terminated string, e.g. "AB" becomes six
            ' UTF-16 bytes.
            arrByte = System.Text.Encoding.Unicode.GetBytes(Message & vbNullChar)

            ' When gbln2007以降 is False the receiver gets Shift-JIS bytes instead, e.g. "AB" plus
            ' the null shrinks from 6 bytes to 3.
            If gbln2007以降 = False Then
                arrByte = System.Text.Encoding.Convert(System.Text.Encoding.Unicode, System.Text.Encoding.GetEncoding("Shift-JIS"), arrByte)
            End If

            ' cbData is the byte count after any conversion: for the 6-byte array UBound is 5,
            ' giving 5 - 0 + 1 = 6.
            info.cbData = UBound(arrByte) - LBound(arrByte) + 1
            info.dwData = 1

            ' Pinning stops the garbage collector from moving the bytes while the other process
            ' reads them through lpData.
            gch = System.Runtime.InteropServices.GCHandle.Alloc(arrByte, Runtime.InteropServices.GCHandleType.Pinned)
            messageAddr = gch.AddrOfPinnedObject()
            info.lpData = messageAddr

            ' Alloc boxes a copy of info after lpData has been set, and the pinned address of that
            ' copy is what travels as lParam.
            gch2 = System.Runtime.InteropServices.GCHandle.Alloc(info, Runtime.InteropServices.GCHandleType.Pinned)
            cdsAddr = gch2.AddrOfPinnedObject()

            ' SendMessage does not return until the receiving window has processed WM_COPYDATA, so
            ' the pinned buffers are in use only during this call.
            intMessage = SendMessage(hWnd, WM_COPYDATA, 0, cdsAddr)


            ' The handles are freed only after SendMessage returns. Freeing them earlier would let
            ' the buffers move or be collected while the receiver still reads them.
            gch2.Free()
            gch.Free()

		End Sub
	End Class

End Module
