' Refreshes the Windows shell's icons in two steps. SHChangeNotify reports that file associations
' changed. SendMessageTimeoutW then sends a message to a window, with the handle, message number
' and string argument all taken from decoded strings. The enums give the named Win32 constants
' used in these calls; the class uses only a few of them.
Imports System.Runtime.InteropServices

Namespace QT.Image_
Public Class RefreshDeskTopIconCach

    ''' <summary>
    ''' Shell notification entry point; the association-change event takes no items, so both item
    ''' pointers are zero.
    ''' </summary>
    <DllImport("shell32.dll", EntryPoint:="SHChangeNotify")>
    Private Shared Sub SHChangeNotify(wEventID As HChangeNotifyEventID, uFlags As HChangeNotifyFlags, dwItem1 As IntPtr, dwItem2 As IntPtr)
    End Sub

    ''' <summary>
    ''' Unicode marshalling sends lParam as a UTF-16 string; the window handle is declared as a
    ''' 32-bit Integer.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessageTimeoutW", SetLastError:=True, CharSet:=CharSet.Unicode)>
    Private Shared Function SendMessageTimeoutW(windowHandle As Integer, Msg As Integer, wParam As IntPtr, lParam As String, flags As SendMessageTimeoutFlags, timeout As Integer, ByRef result As Integer) As Integer
    End Function

    ''' <summary>
    ''' Notify shell of assocation Icon Change,so it redraw own desktop icon cache(Icon refresh)
    ''' </summary>
    Public Shared Sub RefreshDesktopIcons()
        SHChangeNotify(HChangeNotifyEventID.SHCNE_ASSOCCHANGED, HChangeNotifyFlags.SHCNF_IDLIST, IntPtr.Zero, IntPtr.Zero)
        ' The decoded strings are parsed as base-16 unsigned numbers; CInt throws
        ' OverflowException for a value above Int32.MaxValue.
        Dim windowHandle As Integer = CInt(Convert.ToUInt32(StringDecoder.DecodeText155(), 16))
        Dim message As Integer = CInt(Convert.ToUInt32(StringDecoder.DecodeText669(), 16))
        Dim wParam As IntPtr = IntPtr.Zero
        Dim lParam As String = StringDecoder.DecodeText670()
        ' SMTO_ABORTIFHUNG makes the call return at once, without waiting out the 5000 ms timeout,
        ' if the receiving thread seems hung.
        Dim flags As SendMessageTimeoutFlags = SendMessageTimeoutFlags.SMTO_ABORTIFHUNG
        Dim timeout As Integer = 5000
        Dim result As Integer = 0
        ' The return value and result are ignored, so a timeout or failure is not reported.
        SendMessageTimeoutW(windowHandle, message, wParam, lParam, flags, timeout, result)
    End Sub

    <Flags>
    Private Enum HChangeNotifyEventID As Integer
        SHCNE_ALLEVENTS = &H7FFFFFFF
        SHCNE_ASSOCCHANGED = &H8000000
        SHCNE_ATTRIBUTES = &H800
        SHCNE_CREATE = &H2
        SHCNE_DELETE = &H4
        SHCNE_DRIVEADD = &H100
        SHCNE_DRIVEADDGUI = &H10000
        SHCNE_DRIVEREMOVED = &H80
        SHCNE_EXTENDED_EVENT = &H4000000
        SHCNE_FREESPACE = &H40000
        SHCNE_MEDIAINSERTED = &H20
        SHCNE_MEDIAREMOVED = &H40
        SHCNE_MKDIR = &H8
        SHCNE_NETSHARE = &H200
        SHCNE_NETUNSHARE = &H400
        SHCNE_RENAMEFOLDER = &H20000
        SHCNE_RENAMEITEM = &H1
        SHCNE_RMDIR = &H10
        SHCNE_SERVERDISCONNECT = &H4000
        SHCNE_UPDATEDIR = &H1000
        SHCNE_UPDATEIMAGE = &H8000
    End Enum

    <Flags>
    Private Enum HChangeNotifyFlags As Integer
        SHCNF_DWORD = &H3
        SHCNF_IDLIST = &H0
        SHCNF_PATHA = &H1
        SHCNF_PATHW = &H5
        SHCNF_PRINTERA = &H2
        SHCNF_PRINTERW = &H6
        SHCNF_FLUSH = &H1000
        SHCNF_FLUSHNOWAIT = &H2000
    End Enum

    <Flags>
    Private Enum SendMessageTimeoutFlags As Integer
        SMTO_NORMAL = &H0
        SMTO_BLOCK = &H1
        SMTO_ABORTIFHUNG = &H2
        SMTO_NOTIMEOUTIFNOTHUNG = &H8
        SMTO_ERRORONEXIT = &H20
    End Enum

End Class
End Namespace
