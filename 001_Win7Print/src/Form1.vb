''' <summary>
''' Shows a web page in a print preview with chosen settings, then restores the user's settings. The
''' command line gives the background-printing flag, the file, the open-maximized flag and an
''' optional full-width flag. Form1_Load reads these arguments, starts loading the page and enables
''' a timer, whose tick runs Process once. Process saves the current Print_Background, header and
''' footer registry values and writes new ones. It then opens the preview, waits until that window
''' is gone, writes the saved values back and ends the application.
''' </summary>
Public Class Form1
    Public Declare Function GetTickCount Lib "Kernel32" () As UInteger
    Private Declare Function FindWindow Lib "User32.dll" Alias "FindWindowA" (ByVal Classname As String, ByVal WindowName As String) As Integer
    Public Declare Function MoveWindow Lib "user32.dll" (ByVal hWnd As Long, ByVal x As Long, ByVal y As Long, ByVal nWidth As Long, ByVal nHeight As Long, ByVal bRepaint As Long) As Long

    Public Declare Function RegOpenKeyEx Lib "advapi32" _
       Alias "RegOpenKeyExA" _
      (ByVal Hkey As Long, _
       ByVal lpSubKey As String, _
       ByVal ulOptions As Long, _
       ByVal samDesired As Long, _
       ByRef phkResult As Long) As Long
    Public Declare Function RegQueryValueEx Lib "advapi32" _
      Alias "RegQueryValueExA" _
      (ByVal Hkey As Long, _
       ByVal lpValueName As String, _
       ByVal lpReserved As Long, _
       ByRef lpType As Long, _
       ByVal lpData As String, _
       ByRef lpcbData As Long) As Long
    Public Declare Function SetForegroundWindow Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function RegSetValueExLong Lib "advapi32.dll" _
       Alias "RegSetValueExA" _
       (ByVal Hkey As Long, _
        ByVal lpValueName As String, _
        ByVal Reserved As Long, _
        ByVal dwType As Long, _
        ByVal lpValue As Long, _
        ByVal cbData As Long) As Long
    Public Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWndParent As Long, ByVal hwndChildAfter As Long, ByVal lpsz1 As String, ByVal lpszWindow As String) As Integer
    Public Declare Function PostMessageLongLong Lib "user32" _
         Alias "PostMessageA" (ByVal hWnd As Long, _
         ByVal uMsg As Long, _
         ByVal wParam As Long, _
         ByVal lParam As Long) As Long

    Public wbPreview
    Public mustPrintBGColors As Boolean
    Public myFilename As String
    Public origPrintBGColorsMain As String
    Public origPrintBGColorsPageSetup As String
    Public OpenMaximized As Boolean
    Public viewFullWidth As Boolean

    Private Const ERROR_SUCCESS = 0&
    Private Const REG_SZ As Long = 1 ' Unicode (NUL terminated) string
    Private Const REG_DWORD As Long = 4     ' 32-bit number.
    Private Const KEY_QUERY_VALUE As Long = &H1
    Private Const KEY_SET_VALUE As Long = &H2
    Private Const HKEY_CURRENT_USER As Long = &H80000001

    Private Declare Function RegCloseKey Lib "advapi32.dll" (ByVal Hkey As Long) As Long

    Private Declare Function RegOpenKeyExA Lib "advapi32.dll" _
                            (ByVal Hkey As Long, _
                             ByVal lpszSubKey As String, _
                             ByVal dwOptions As Long, _
                             ByVal samDesired As Long, _
                             ByVal lpHKey As Long) As Long

    Private Declare Function RegSetValueExString Lib "advapi32.dll" _
                            Alias "RegSetValueExA" (ByVal Hkey As Long, _
                                                    ByVal lpValueName As String, _
                                                    ByVal Reserved As Long, _
                                                    ByVal dwType As Long, _
                                                    ByVal lpValue As String, _
                                                    ByVal cbData As Long) As Long

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim args() As String

        args = System.Environment.GetCommandLineArgs()

        ' Without enough arguments the message box is shown and End stops the whole application,
        ' so the timer is never enabled.
        If UBound(args) > 2 Then
            ' args(0) is the executable path. At least three more arguments are required. The first
            ' and third must convert to Boolean.
            mustPrintBGColors = args(1)
            myFilename = args(2)
            OpenMaximized = args(3)
            If UBound(args) > 3 Then
                ' The optional fifth argument matters only when OpenMaximized is True, because the
                ' zoom keystroke is sent anyway when it is False.
                viewFullWidth = args(4)
            End If
            WebBrowser1.Navigate(myFilename)
            If OpenMaximized Then
                Me.Width = Screen.PrimaryScreen.Bounds.Width
                Me.Height = Screen.PrimaryScreen.Bounds.Height
                Me.Left = 0
                Me.Top = 0
            End If
            ' Process is started from the timer rather than here, so Load can return and the form
            ' can appear while the page loads.
            TimerRunProcess.Enabled = True
        Else
            MsgBox("אין שורת פקודה להדפסה")
            End
        End If

    End Sub
    Public Function Process()
        ' DoEvents keeps the message loop running so the browser can finish loading; without this
        ' wait the preview could show a partly loaded page.
        While (WebBrowser1.ReadyState <> WebBrowserReadyState.Complete)
            System.Windows.Forms.Application.DoEvents()
        End While

        ' The originals must be read before setBothPrintBGColors overwrites them, since only these
        ' copies are used to restore the settings later.
        origPrintBGColorsMain = getPrintBGColors("Main")
        origPrintBGColorsPageSetup = getPrintBGColors("PageSetup")

        Dim oldHeader As String
        Dim oldFooter As String
        ' A missing value comes back as Nothing, and writing it back later deletes the value
        ' instead of creating one.
        oldHeader = OpenRegKey("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\PageSetup", "header")
        oldFooter = OpenRegKey("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\PageSetup", "footer")
        writeRegKey("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\PageSetup", "header", "")
        ' The footer holds page-number codes (&p and &P) followed by the program's text.
        writeRegKey("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\PageSetup", "footer", "דף &p מתוך &P&bתוכנת תזרים מזומנים")
        doWait(300)

        setBothPrintBGColors()
        WebBrowser1.ShowPrintPreviewDialog()

        System.Windows.Forms.Application.DoEvents()

        Dim t1 As Long, t2 As Long, elapsed As Long
        Dim h As Integer
        ' Shrinking the form to zero size keeps it out of sight behind the preview window.
        Me.Width = 0
        Me.Height = 0
        ' The preview window is looked up by its English title first and then by its Hebrew title.
        h = FindWindow(vbNullString, "Print Preview")
        If h = 0 Then
            h = FindWindow(vbNullString, "הצג לפני הדפסה")
        End If

        t1 = GetTickCount

        Do While h = 0
            System.Windows.Forms.Application.DoEvents()
            t2 = GetTickCount
            ' Assigning the Double quotient to a Long rounds it, so 5400 ms gives 5 and the loop
            ' continues, while 5600 ms gives 6 and it stops. The search therefore gives up after
            ' about five and a half seconds.
            elapsed = (t2 - t1) / 1000
            doWait(1)
            h = FindWindow(vbNullString, "Print Preview")
            If h = 0 Then
                h = FindWindow(vbNullString, "הצג לפני הדפסה")
            End If
            If elapsed > 5 Then Exit Do
        Loop
        Me.Width = 0
        Me.Height = 0
        If h Then
            doWait(500)
            ' The preview is brought to the front so the keystroke below goes to it and not to
            ' this form.
            SetForegroundWindow(h)
            If OpenMaximized = False Or viewFullWidth = True Then
                '? send command for zoom to full width
                doWait(500)
                ' Sends Alt+W to the preview window, which the comment above intends as the zoom
                ' to full width.
                SendKeys.Send("%W")
            End If
        End If

        ' wait until the print preview window is close before changing back to original settings

        h = FindWindow(vbNullString, "Print Preview")
        If h = 0 Then
            h = FindWindow(vbNullString, "הצג לפני הדפסה")
        End If
        ' The loop has no pause, so it keeps checking for the window with DoEvents until the
        ' preview is closed.
        While Not h = 0
            System.Windows.Forms.Application.DoEvents()
            h = FindWindow(vbNullString, "Print Preview")
            If h = 0 Then
                h = FindWindow(vbNullString, "הצג לפני הדפסה")
            End If
        End While
        setPrintBGColors("Main", origPrintBGColorsMain)
        ' If the PageSetup value was read as empty or missing, it is restored from the Main value.
        setPrintBGColors("PageSetup", IIf(origPrintBGColorsPageSetup <> "", origPrintBGColorsPageSetup, origPrintBGColorsMain))
        writeRegKey("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\PageSetup", "header", oldHeader)
        writeRegKey("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\PageSetup", "footer", oldFooter)
        End

    End Function
    Sub setBothPrintBGColors()
        ' Both the Main and PageSetup keys are set to the same "yes" or "no" value.
        setPrintBGColors("Main", IIf(mustPrintBGColors, "yes", "no"))
        setPrintBGColors("PageSetup", IIf(mustPrintBGColors, "yes", "no"))
    End Sub
    Function OpenRegKey(regPath As String, regValueName As String) As String
        ' Nothing is returned when the value is missing.
        OpenRegKey = Microsoft.Win32.Registry.GetValue(regPath, regValueName, Nothing)
    End Function
    Function writeRegKey(regPath As String, regValueName As String, NewValue As Object) As String
        If NewValue Is Nothing Then
            ' A value that was missing is deleted again, so restoring it leaves it missing.
            Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Mid(regPath, InStr(regPath, "\") + 1), True).DeleteValue(regValueName, False)
        Else
            Microsoft.Win32.Registry.SetValue(regPath, regValueName, NewValue)
        End If
        ' The result is "SUCCESS" on every path that returns; errors from the registry calls are
        ' not caught here.
        writeRegKey = "SUCCESS"
    End Function
    Sub doWait(n As Long)
        Dim t1 As Long
        t1 = GetTickCount
        ' This loop keeps the form responsive while it waits; for example, doWait(300) returns
        ' once at least 300 ms have passed since t1.
        Do While GetTickCount < t1 + n
            System.Windows.Forms.Application.DoEvents()
        Loop
    End Sub
    Function getPrintBGColors(sName As String) As String
        Dim resp As String
        ' A missing value returns Nothing, which matches neither branch and is returned unchanged.
        resp = LCase(OpenRegKey("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\" & sName, "Print_Background"))
        ' InStr tests for a substring, so after LCase a stored "Yes" becomes "yes". Because "yes"
        ' is tested first, a value containing both words gives "yes".
        If InStr(resp, "yes") Then
            getPrintBGColors = "yes"
        ElseIf InStr(resp, "no") Then
            getPrintBGColors = "no"
        Else
            getPrintBGColors = resp
        End If
    End Function
    Sub setPrintBGColors(sName As String, s As String)
        writeRegKey("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\" & sName, "Print_Background", s)
    End Sub

    Private Sub TimerRunProcess_Tick(sender As System.Object, e As System.EventArgs) Handles TimerRunProcess.Tick
        ' The timer is turned off before Process runs, so later ticks cannot start Process a
        ' second time while it waits inside its DoEvents loops.
        TimerRunProcess.Enabled = False
        Process()
    End Sub

End Class
