''' <summary>
''' Runs a tray-resident dynamic DNS client. It keeps a TCP connection to a gateway, posts the
''' user's credentials and local IP as an HTTP form, and reads the reply for a session cookie and an
''' online status. Timer1_Tick drives the cycle: it calls cmdConnect_Click to open or drop the
''' Winsock connection, and calls sendData once connected. Winsock1_DataArrival parses the reply and
''' calls loginSuccess or loginFail, which update the labels and changeOnlineIcon. Settings live in
''' config.dat under the common application data folder; cmdSave_Click writes them and Restore reads
''' them during load. The shared flags booTryConnect, booConnected and isOnline decide whether a
''' click or tick connects, waits or disconnects.
''' </summary>
Friend Class frmDDNS
    Inherits System.Windows.Forms.Form
    ' -----------------------------------------------
    ' Specify Special Path
    ' -----------------------------------------------

    ' Specify GetSpecialFolderPath CSIDL_COMMON_APPDATA = &H23 
    Private Declare Function SHGetFolderPath Lib "shfolder" Alias "SHGetFolderPathA" (ByVal hwndOwner As Long, ByVal nFolder As Long, ByVal hToken As Long, ByVal dwFlags As Long, ByVal pszPath As String) As Long
    Private Const S_OK As Long = 0
    Private Const S_FALSE As Long = 1
    Private Const E_INVALIDARG As Long = &H80070057
    Private Const CSIDL_LOCAL_APPDATA As Long = &H1C
    Private Const CSIDL_FLAG_CREATE As Long = &H8000
    Private Const SHGFP_TYPE_CURRENT As Long = &H0
    Private Const SHGFP_TYPE_DEFAULT As Long = &H1
    Private Const MAX_PATH As Long = 260


    Private iconData As modSystemTray.NOTIFYICONDATA
    Private booCanClose As Boolean
    Private strFinalLocalIp As String
    Private strMyLocalIp As String
    Private receiveData As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(255)
    Private booCommSuccess As Boolean
    ''' <summary>
    ''' True while a Connect call is pending; it blocks both branches of cmdConnect_Click until
    ''' ConnectEvent, Winsock1_Error or the third timer tick clears it.
    ''' </summary>
    Private booTryConnect As Boolean
    Private booServiceDisable As Boolean
    Private strDefaultPort As String
    Private strDefaultIP As String
    Dim strDefaultPath As String
    Private conQuitMessage As Byte
    Private intCheckLogInStatus As Short
    ''' <summary>
    ''' Name=value pair taken from the last Set-Cookie header seen, sent back in the Cookie header
    ''' of every later request.
    ''' </summary>
    Private gstrAspSession As String
    ''' <summary>
    ''' Set on ConnectEvent and cleared only by the disconnect branch of cmdConnect_Click, so it can
    ''' stay True after the socket itself has dropped.
    ''' </summary>
    Private booConnected As Boolean = False
    ''' <summary>
    ''' Root of the RalverelDDNS config folder used by both Restore and cmdSave_Click.
    ''' </summary>
    Private mdirPath As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData)
    Private WithEvents nIcon As New NotifyIcon()


    ''' <summary>
    ''' Last bounds seen in the Normal state, reapplied when the window is restored from the tray.
    ''' </summary>
    Dim oldWidth, oldHeight, oldLeft, oldTop As Integer
    ''' <summary>
    ''' Set only by loginSuccess and loginFail; while True, a disconnect leaves the button text and
    ''' status label unchanged.
    ''' </summary>
    Dim isOnline As Boolean = False

    ' --------------------------------------------------
    ' checkBox:
    Private Sub chkDisableService_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDisableService.CheckStateChanged

        ' The icon changes before the connect call, so the disabled or offline image shows even
        ' when no connection change follows.
        If chkDisableService.CheckState = CheckState.Checked Then
            booServiceDisable = True
            Call changeOnlineIcon(0)
        Else
            booServiceDisable = False
            Call changeOnlineIcon(1)
        End If


        ' Reuses the connect handler so checking the box drops the connection and unchecking it
        ' starts one. Restore setting the box also lands here, but only when the value actually
        ' changes.
        cmdConnect_Click(cmdConnect, New System.EventArgs())
    End Sub


    Private Sub cmdConnect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdConnect.Click

        On Error Resume Next


        ' Re-reads the box on every call; Checked (1) converts to True and Unchecked (0) to False.
        booServiceDisable = chkDisableService.CheckState

        'connect to default first


        If booServiceDisable = True Then
            lblMessage.Text = "If you want to connect, please uncheck ""Disable Service"""
        End If
        ' Connects only when the socket is not connected, no connection is remembered and the
        ' service is enabled; every other combination falls to the disconnect branch.
        If Winsock1.CtlState <> MSWinsockLib.StateConstants.sckConnected And booConnected = False And booServiceDisable = False Then

            ' A pending attempt makes the click a no-op; Timer1_Tick clears the flag after three
            ' ticks so the next call can retry.
            If Not booTryConnect Then
                ' Closing first resets a control left in a closed, error or half-open state before
                ' RemotePort and RemoteHost are reassigned.
                Winsock1.Close()
                ' A blank gateway box falls back to the default host set in frmDDNS_Load.
                Winsock1.RemoteHost = If(Trim(txtGatewayIP.Text) = "", strDefaultIP, Trim(txtGatewayIP.Text))
                ' Val turns the default port text "80" into the number 80.
                Winsock1.RemotePort = CInt(Val((strDefaultPort)))
                Winsock1.Protocol = MSWinsockLib.ProtocolConstants.sckTCPProtocol
                booTryConnect = True
                booCommSuccess = False
                ' Disables the button while the attempt is pending, since booTryConnect was just
                ' set True.
                cmdConnect.Enabled = Not booTryConnect
                Winsock1.Connect()
            End If
        Else ' Disconnect
            ' When Timer1_Tick calls this with the socket down but booConnected still True, this
            ' branch closes and clears booConnected, so the following tick reconnects.
            If Not booTryConnect Then
                Winsock1.Close()
                booConnected = False
                If isOnline = False Then
                    cmdConnect.Text = "Connect"
                    cmdConnect.Enabled = True
                End If

                If booServiceDisable = False Then
                    If isOnline = False Then
                        lblStatus.Text = "Disconnected"
                    End If
                Else
                    lblStatus.Text = "Disabled"
                End If
                ' Both flags are reset so the next tick or click starts from a clean state.
                booTryConnect = False
                booCommSuccess = False
            End If

        End If
    End Sub

    Private Sub cmdDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefault.Click

        ' Only refills the text box; the new host is used at the next connect.
        txtGatewayIP.Text = strDefaultIP

    End Sub

    ' --------------------------------------------------
    ' restore config
    Private Sub Restore()

        Dim dirPath As System.IO.DirectoryInfo
        Dim strAppDir As String
        Dim strConfigDir As String
        Dim strFileName As String
        Dim intFileData As Short
        Dim strDest As String
        Dim username As String
        Dim Password As String
        Dim strDisableService As String

        strAppDir = mdirPath
        strConfigDir = strAppDir + "\RalverelDDNS"
        dirPath = New System.IO.DirectoryInfo(strConfigDir)

        ' Creating the folder here means a first run finds an empty folder rather than a missing
        ' path.
        If Not dirPath.Exists Then dirPath.Create()

        strFileName = strConfigDir + "\" + "config.dat"

        On Error Resume Next

        intFileData = FreeFile()
        FileOpen(intFileData, strFileName, OpenMode.Input)

        ' FileOpen failing, usually because the file does not exist, is the only early exit; the
        ' handle is never opened in that case.
        If Err.Number <> 0 Then
            'File not found.
            Exit Sub
        End If

        ' Under On Error Resume Next, a file with fewer than four lines raises an end-of-file
        ' error that stays in Err, so the check below reports it and leaves the fields untouched.
        strDest = LineInput(intFileData)
        username = LineInput(intFileData)
        Password = LineInput(intFileData)
        strDisableService = LineInput(intFileData)


        If Err.Number <> 0 Then
            lblMessage.Text = "Enter your username and password. Then click ""Save"""
        Else
            txtGatewayIP.Text = Trim(strDest)
            txtUsername.Text = Trim(username)
            ' Sets the raw text first, so that if the decoding on the next line raises an error
            ' and is skipped, the field keeps this value.
            txtPassword.Text = Trim(Password)
            ' saved encrypted for this user; a password saved as plain text stays as read
            txtPassword.Text = System.Text.Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(Trim(Password)), Nothing, DataProtectionScope.CurrentUser))

            ' Accepts "Checked", which is what cmdSave_Click writes through CheckState.ToString,
            ' as well as "1".
            If Trim(strDisableService) = "1" Or Trim(strDisableService) = "Checked" Then
                chkDisableService.CheckState = CheckState.Checked
            Else
                chkDisableService.CheckState = CheckState.Unchecked
            End If

        End If

        ' Reached whenever the file opened, including after a short-file error, so the handle is
        ' always released on that path.
        FileClose(intFileData)

    End Sub

    ' --------------------------------------------------
    ' Save config
    ' --------------------------------------------------
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        Dim strConfigDir As String
        Dim strAppDir As String
        Dim dirPath As System.IO.DirectoryInfo
        Dim strFileName As String

        Dim fInfo As System.IO.FileInfo
        Dim fs As IO.StreamWriter

        lblMessage.Text = ""

        ' --------------------------------------------------
        ' manage config info
        strAppDir = mdirPath

        strConfigDir = strAppDir + "\RalverelDDNS"
        dirPath = New System.IO.DirectoryInfo(strConfigDir)

        ' Save can run before Restore has ever created the folder, so it creates the folder here
        ' too.
        If Not dirPath.Exists Then dirPath.Create()

        strFileName = strConfigDir + "\" + "config.dat"

        ' --------------------------------------------------
        ' save to config
        fInfo = New System.IO.FileInfo(strFileName)
        Try
            ' CreateText truncates an existing file, so every save replaces the whole
            ' configuration.
            fs = fInfo.CreateText

            fs.WriteLine(txtGatewayIP.Text.Trim())
            fs.WriteLine(txtUsername.Text.Trim())
            ' Encrypts with the current user's DPAPI key and stores base64 so the result fits on
            ' one text line for LineInput to read back.
            fs.WriteLine(Convert.ToBase64String(ProtectedData.Protect(System.Text.Encoding.UTF8.GetBytes(txtPassword.Text.Trim()), Nothing, DataProtectionScope.CurrentUser)))
            ' Writes "Checked", "Unchecked" or "Indeterminate"; Restore treats everything except
            ' "Checked" or "1" as unchecked.
            fs.WriteLine(chkDisableService.CheckState.ToString.Trim())


            fs.Close()
            MessageBox.Show("Save Successfully")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sets defaults before Restore reads the config, since connect logic reached from Restore
    ''' needs the port and host already set.
    ''' </summary>
    Private Sub frmDDNS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' --------------------------------------------------
        ' on load action

        On Error Resume Next

        intCheckLogInStatus = 0
        strDefaultPort = "80"
        strDefaultIP = "203.0.113.10"
        booCanClose = False
        booCommSuccess = False
        booTryConnect = False

        ' Fills NOTIFYICONDATA with this window's handle and icon; the NotifyIcon nIcon is what
        ' frmDDNS_Resize actually shows.
        iconData.cbSize = System.Runtime.InteropServices.Marshal.SizeOf(iconData)
        iconData.hIcon = Me.Icon.Handle
        iconData.hwnd = Me.Handle
        iconData.szTip = "DDNS Connect" & vbNullChar
        iconData.uCallbackMessage = WM_MOUSEMOVE
        iconData.uFlags = NIF_DOALL
        iconData.uID = vbNull

        ' Starting minimized, plus the explicit Resize call, sends the window straight to the tray
        ' and hides it.
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized

        frmDDNS_Resize(Me, New System.EventArgs())
        Call Restore()

        ' Runs one tick immediately so a connection starts at load instead of after the first
        ' timer interval.
        Timer1_Tick(Timer1, New System.EventArgs())

    End Sub

    ' --------------------------------------------------
    ' System Tray Icon Related Event
    ' --------------------------------------------------
    Private Sub frmDDNS_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        'Application as container for System Tray Icon (not ready)
        Select Case eventArgs.X
            Case WM_LBUTTONDBLCLK
                Call submnuProperty_Click(submnuProperty.Item(0), New System.EventArgs())
            Case WM_RBUTTONDOWN
                Me.mnupopup.ShowDropDown()
        End Select
    End Sub

    Private Sub frmDDNS_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Turns a user close of a visible window into a minimize, which frmDDNS_Resize then hides
        ' to the tray. Closes from a minimized window or for other reasons go through.
        If Me.WindowState <> FormWindowState.Minimized And Me.booCanClose = False And eventArgs.CloseReason = CloseReason.UserClosing Then
            Me.WindowState = FormWindowState.Minimized
            eventArgs.Cancel = Not Me.booCanClose
        End If

    End Sub

    ''' <summary>
    ''' Double-clicking the tray icon takes the same path as the first popup menu item, restoring
    ''' the window.
    ''' </summary>
    Private Sub nIcon_dClick() Handles nIcon.MouseDoubleClick
        Call submnuProperty_Click(submnuProperty.Item(0), New System.EventArgs())
    End Sub

    Private Sub frmDDNS_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        ' Minimizing hides the form and shows the tray icon with ContextMenuStrip1 as its menu, so
        ' the app lives only in the tray.
        If Me.WindowState = FormWindowState.Minimized Then
            nIcon.Icon = Me.Icon
            nIcon.ContextMenuStrip = ContextMenuStrip1
            nIcon.Visible = True
            nIcon.Text = "Ralverel DDNS Client"
            Me.Hide()
        ElseIf Me.WindowState = FormWindowState.Normal Then
            ' Records bounds only in the Normal state, so submnuProperty_Click restores the size
            ' and place from before minimizing.
            oldWidth = Me.Width
            oldHeight = Me.Height
            oldLeft = Me.Left
            oldTop = Me.Top
        End If
    End Sub


    Public Sub submnuProperty_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles submnuProperty.Click
        ' The index within the menu control array picks the action: 0 restores the window, 3
        ' exits.
        Dim Index As Short = Me.submnuProperty.GetIndex(eventSender)
        Select Case Index
            Case 0
                ' Normal is set before Show and again after the bounds, so the form is neither
                ' shown minimized nor left minimized by the reposition.
                Me.WindowState = FormWindowState.Normal
                Me.Show()
                Me.Width = oldWidth
                Me.Height = oldHeight
                Me.Left = oldLeft
                Me.Top = oldTop
                Me.WindowState = FormWindowState.Normal
            Case 3

                ' Marks the close as allowed before End ends the program, so the FormClosing check
                ' does not cancel it.
                booCanClose = True
                End
        End Select
    End Sub

    ''' <summary>
    ''' Polls connection state. While not connected, it lets cmdConnect_Click connect or clean up;
    ''' once connected, it resends the login request while booCommSuccess is False.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        ' Static, so the count survives between ticks. A pending attempt counted 1 and 2 stays
        ' blocked, and on tick 3 the flag clears so the same tick's cmdConnect_Click reconnects.
        Static intTryCount As Short

        If Winsock1.CtlState <> MSWinsockLib.StateConstants.sckConnected Then 'Check for connected

            If booTryConnect Then
                intTryCount = intTryCount + 1
            End If

            If intTryCount >= 3 Then
                intTryCount = 0
                booTryConnect = False
            End If

            cmdConnect_Click(cmdConnect, New System.EventArgs())

        End If

        ' Checked again because the call above may have changed the socket state.
        If Winsock1.CtlState = MSWinsockLib.StateConstants.sckConnected Then
            If Not booCommSuccess Then
                sendData()
            End If
        End If

    End Sub

    Private Sub Winsock1_ConnectEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Winsock1.ConnectEvent
        ' --------------------------------------------------
        ' Info: The Winsock control connected to a remote host.
        ' --------------------------------------------------
        If Winsock1.CtlState = MSWinsockLib.StateConstants.sckConnected Then
            ' Reports success, then posts the login straight away rather than waiting for the next
            ' tick.
            lblStatus.Text = "Connected to " & Winsock1.RemoteHost
            cmdConnect.Text = "Disconnect"
            booConnected = True
            ' --------------------------------------------------
            ' clear error message
            ' --------------------------------------------------
            clearError()
            sendData()

            ' Clearing the pending flag last re-enables the button, which now acts as Disconnect.
            booTryConnect = False
            cmdConnect.Enabled = Not booTryConnect

        End If

    End Sub


    ''' <summary>
    ''' Reads the reply in a loop and scans each chunk for a session cookie, the start of an HTML
    ''' body and the status marker "s5555". A status is only read after an HTML body has been seen.
    ''' </summary>
    Private Sub Winsock1_DataArrival(ByVal eventSender As System.Object, ByVal eventArgs As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles Winsock1.DataArrival
        ' --------------------------------------------------
        ' Name : Winsock1_DataArrival
        ' Info : The DataArrival event occurs as soon as data has arrived at your local machine through the TCP connection. 
        '        The event gives you the total bytes that have arrived. 
        '        The GetData method must be called in order to retrieve the data.
        ' --------------------------------------------------

        Dim intStartPos As Short
        Dim intEndPos As Short
        Dim chunk As String
        Dim strData As String
        Dim intStatusPos As Short
        Dim ipSet As String

        On Error Resume Next

        chunk = ""

        ' --------------------------------------------------
        ' clear error message
        ' --------------------------------------------------
        clearError()

        ' Takes 255 off per pass, so 600 waiting bytes give three passes (600, 345, 90).
        Do While (eventArgs.bytesTotal > 0)

            eventArgs.bytesTotal = eventArgs.bytesTotal - 255
            Winsock1.GetData(chunk)

            'while the debug text box is visible, append the received data
            If Text1.Visible = True Then
                Text1.Text = Text1.Text & chunk
            End If

            ' --------------------------------------------------
            ' capture session id
            ' --------------------------------------------------
            intStartPos = InStr(LCase(chunk), "set-cookie")

            If intStartPos > 0 Then
                ' Finds the end of the header line; the cookie value runs from just after
                ' "set-cookie:" up to, but not including, the CR before this LF.
                intEndPos = InStr(intStartPos, chunk, vbLf)

                If intEndPos > 0 Then
                    ' For "Set-Cookie: A=1; path=/" followed by CRLF at the start of the chunk,
                    ' Mid takes " A=1; path=/", and the first part split on ";", trimmed, is
                    ' "A=1".
                    gstrAspSession = Trim(Split(Mid(chunk, intStartPos + 11, intEndPos - intStartPos - 12), ";")(0))
                End If
            End If

            ' --------------------------------------------------
            ' check log in status
            ' --------------------------------------------------
            If intCheckLogInStatus = 0 Then
                ' Spaces are removed first so a tag such as "< html >" also matches. The state
                ' then moves to 1, which lets the same or a later chunk be searched for the
                ' status.
                If InStr(Replace(chunk, " ", ""), "<html>") <> 0 Then
                    intCheckLogInStatus = 1
                    lblError.Text = "Login Processing..."
                End If
            End If

            ' --------------------------
            ' retrieve the status while get "s5555"
            ' --------------------------
            If intCheckLogInStatus = 1 Then
                intStatusPos = InStr(chunk, "s5555")

                If intStatusPos <> 0 Then
                    ' The text after the marker is expected as value:status; for "s5555abc:online"
                    ' strData is "abc:online", the colon is at 4 and ipSet is "abc".
                    strData = Mid(chunk, intStatusPos + 5)
                    intStartPos = InStr(strData, ":")
                    ' Requires at least one character before the colon; an empty value or no colon
                    ' leaves the state at 1 so a later chunk can still supply it.
                    If intStartPos - 1 > 0 Then
                        ipSet = Strings.Left(strData, intStartPos - 1)

                        ' --------------------------------------------------
                        ' Check data return from server :
                        ' server return "online" -> login success
                        ' server return not "online" -> login failed
                        ' --------------------------------------------------
                        If InStr(Mid(strData, intStartPos + 1), "online") <> 0 Then
                            Call loginSuccess()
                        Else
                            Call loginFail()
                        End If


                        ' Going back to 0 means the next status is only read after another HTML
                        ' body arrives.
                        intCheckLogInStatus = 0
                        ' The value before the colon replaces the local IP that sendData showed.
                        lblMyIP.Text = ipSet
                    End If
                End If
            End If

            ' --------------------------------------------------

        Loop

    End Sub

    ''' <summary>
    ''' Marks the session offline and shows the offline icon. The connection is left open, so the
    ''' timer keeps reposting on it.
    ''' </summary>
    Private Function loginFail()
        'set online status false
        isOnline = False
        lblError.Text = "Login Failed"
        lblMessage.Text = "Username or password may be incorrect."
        'image change to offline
        Call changeOnlineIcon(1)

        ' --------------------------------------------------
        ' end of the function
        ' --------------------------------------------------
    End Function

    ''' <summary>
    ''' Marks the session online, which changes how cmdConnect_Click later updates the status label
    ''' and button.
    ''' </summary>
    Private Function loginSuccess()
        'set online status true
        isOnline = True
        lblError.Text = "-"
        lblMessage.Text = ""
        'image change to online
        Call changeOnlineIcon(2)

        ' --------------------------------------------------
        ' end of the function
        ' --------------------------------------------------
    End Function

    ''' <summary>
    ''' Loads the GIF named by the code from an icons folder beside the executable; any code other
    ''' than 0, 1 or 2 also shows the offline image.
    ''' </summary>
    Private Function changeOnlineIcon(ByRef intStatus As Integer)
        Dim iconDisabled As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "icons", "icon_disabled.gif")
        Dim iconOffline As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "icons", "icon_offline.gif")
        Dim iconOnline As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "icons", "icon_online.gif")
        Dim oldImage As Image = imgStatus.Image

        Select Case intStatus
            ' case 0 = service disabled 
            Case 0
                imgStatus.Image = Image.FromFile(iconDisabled)
                ' case 1 = offline
            Case 1
                imgStatus.Image = Image.FromFile(iconOffline)
                ' case 2 = online
            Case 2
                imgStatus.Image = Image.FromFile(iconOnline)
            Case Else
                'update status to offline
                imgStatus.Image = Image.FromFile(iconOffline)
        End Select
        ' The previous image is disposed only after the new one is assigned, which releases its
        ' file lock without leaving the picture box pointing at a disposed image.
        If oldImage IsNot Nothing Then oldImage.Dispose()


    End Function

    ''' <summary>
    ''' Reports True only in the sckConnected state; a connecting or closing socket counts as not
    ''' connected.
    ''' </summary>
    Private Function isConnected() As Boolean
        ' --------------------------------------------------
        ' Get Connected Status
        ' --------------------------------------------------
        Dim booResponse As Boolean
        booResponse = False

        If Winsock1.CtlState = MSWinsockLib.StateConstants.sckConnected Then
            booResponse = True
        End If

        isConnected = booResponse

    End Function

    Private Sub Winsock1_Error(ByVal eventSender As System.Object, ByVal eventArgs As AxMSWinsockLib.DMSWinsockControlEvents_ErrorEvent) Handles Winsock1.Error
        ' --------------------------------------------------
        ' Name: Winsock1_Error
        ' Info: error message from the winsock control
        ' --------------------------------------------------
        On Error Resume Next


        ' Closing and clearing both flags puts the form in the idle state, so the next tick's
        ' cmdConnect_Click starts a fresh attempt.
        Winsock1.Close()

        cmdConnect.Enabled = True
        booCommSuccess = False
        booTryConnect = False

        lblError.Text = eventArgs.description
    End Sub

    ''' <summary>
    ''' The dash is the idle text, the same value loginSuccess uses.
    ''' </summary>
    Private Sub clearError()
        ' --------------------------------------------------
        ' Name: clearError
        ' --------------------------------------------------
        lblError.Text = "-"
    End Sub

    ''' <summary>
    ''' Builds a complete HTTP/1.1 POST by hand and writes it to the socket. The form body carries
    ''' the credentials and local IP, and the Cookie header returns the session captured in
    ''' Winsock1_DataArrival.
    ''' </summary>
    Private Sub sendData()
        ' --------------------------------------------------
        ' Name: sendData()
        ' Info: Send data to server
        ' --------------------------------------------------
        Dim strConnectPage As String
        Dim strData As String
        Dim sendString As String

        On Error Resume Next

        ' --------------------------------------------------
        ' IP Pre-Handling
        ' --------------------------------------------------
        If strFinalLocalIp = "" Then
            strMyLocalIp = Winsock1.LocalIP
        Else
            strMyLocalIp = strFinalLocalIp
        End If

        lblMyIP.Text = strMyLocalIp

        ' --------------------------------------------------
        ' Request data
        ' --------------------------------------------------

        strData = "confirm=ready"
        strData = strData & "&isFromClientProgram=true"
        ' Username and password are percent-encoded, so the characters & and = in them cannot
        ' break the form fields, and the body stays ASCII.
        strData = strData & "&username=" & Uri.EscapeDataString(Trim(txtUsername.Text))
        strData = strData & "&password=" & Uri.EscapeDataString(Trim(txtPassword.Text))
        strData = strData & "&updateDNSStatus=true"
        strData = strData & "&localip=" & Trim(strMyLocalIp)


        strConnectPage = "/DDNS/asp/index.asp"

        sendString = "POST " & strConnectPage & " HTTP/1.1" & vbCrLf
        sendString = sendString & "Accept: image/gif, image/x-xbitmap, image/jpeg, image/pjpeg, application/vnd.ms-excel, application/vnd.ms-powerpoint, application/msword, */*" & vbCrLf
        sendString = sendString & "Referer: " & strMyLocalIp & vbCrLf
        sendString = sendString & "Accept-Language: en-us" & vbCrLf
        sendString = sendString & "Content-Type: application/x-www-form-urlencoded" & vbCrLf
        sendString = sendString & "User-Agent: Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; Q312461; .NET CLR 1.0.3705)" & vbCrLf
        sendString = sendString & "Host: " & Winsock1.RemoteHost & vbCrLf
        sendString = sendString & "Connection: Keep-Alive" & vbCrLf
        ' Add the content length of the data
        sendString = sendString & "Content-Length: " & Len(strData) & vbCrLf
        ' Before any cookie has been captured, the session part is empty and only "verify=test; "
        ' is sent.
        sendString = sendString & "Cookie: verify=test; " & gstrAspSession & vbCrLf
        ' Send the HTTP POST command and the parameters
        sendString = sendString & vbCrLf & strData & vbCrLf

        Winsock1.SendData(sendString)

    End Sub

End Class
