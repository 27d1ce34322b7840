''' <summary>
''' A system-wide hot key. Create registers the key with user32 on a message window of its own
''' (id 1 for Alt, id 2 for Ctrl) and Press is raised when Windows sends WM_HOTKEY.
''' </summary>
Public Class shortCut
    Inherits NativeWindow
    Implements IDisposable

    Private Declare Function RegisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
    Private Declare Function UnregisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Integer) As Integer
    Private Const WM_HOTKEY As Integer = &H312

    ''' <summary>
    ''' The values are the user32 modifier flags MOD_ALT and MOD_CONTROL and serve as the hot key
    ''' ids as well.
    ''' </summary>
    Public Enum Modifier
        Alt = 1
        Ctrl = 2
    End Enum

    Public Class HotKeyEventArgs
        Inherits EventArgs
    End Class

    Public Event Press(ByVal sender As Object, ByVal e As HotKeyEventArgs)

    Private hkID As Integer

    ''' <summary>
    ''' A failed registration is logged and the object is still returned, so Dispose can be
    ''' called on it later.
    ''' </summary>
    Public Shared Function Create(ByVal tModifier As Modifier, ByVal tKey As Keys) As shortCut
        Dim hk As New shortCut
        hk.hkID = tModifier
        Try
            ' Mono will not make a window without a caption.
            hk.CreateHandle(New CreateParams With {.Caption = ""})
            RegisterHotKey(hk.Handle, hk.hkID, tModifier, tKey)
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
        Return hk
    End Function

    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = WM_HOTKEY Then RaiseEvent Press(Me, New HotKeyEventArgs)
        MyBase.WndProc(m)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            UnregisterHotKey(Handle, hkID)
            DestroyHandle()
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

End Class
