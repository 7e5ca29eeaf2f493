Imports System.Net
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.CallType

Imports Elrovo.DLL
Imports System.IO


Partial Public Class usrTerminal
    Inherits System.Windows.Forms.UserControl

    Private Sub numlockON()
        ' A key-down then key-up event (flag 2 is key-up) toggles NumLock once. Call this only
        ' when it is known to be off.
        keybd_event(VK_NUMLOCK, 0, 0, 0)
        keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, 0)
    End Sub

    Private Sub picTitle_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picTitle.Paint
        Dim objTools As New cTools

        objTools.DrawText(e, mCertificate.ClientNameTitle & " Tempus - Station d'accueil", 1, 5, "Arial", 22, Brushes.White, FontStyle.Italic Or FontStyle.Bold)

    End Sub

    Private Sub picTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picTitle.Click

        ' frmTerminal_Deactivate clicks here to take the focus back: it goes to the current input.
        If pnlMAINHome.Visible Then
            txtMat.Focus()
        ElseIf pnlMAINmsg.Visible Then
            txtMatSISO.Focus()
        ElseIf pnlMAINproject.Visible Then
            txtProject.Focus()
        ElseIf pnlPassword.Visible Then
            txtPassword.Focus()
        Else
            Me.Focus()
        End If

    End Sub


    Private Sub CenterPanel(ByRef Panel As Panel)

        ' Every call resizes pnlMAINproject, whichever panel is passed. For example, 1280x800
        ' gives 1088x560, so the project panel is sized before it is centered.
        pnlMAINproject.Width = Me.Width * 0.85
        pnlMAINproject.Height = Me.Height * 0.7

        Panel.Left = (Me.Width / 2) - (Panel.Width / 2)
        ' The panel sits below the title plus 1/25 of the space left. With a height of 800 and a
        ' title of 100, Top is 100 + 28 = 128.
        Panel.Top = Me.picTitle.Height + (Me.Height - Me.picTitle.Height) / 25

    End Sub

    Private Sub usrTerminal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' CodeBase is a file URI. GetDirectoryName turns it into "file:\C:\...", and removing that
        ' prefix leaves a normal folder path.
        Dim dtBuild As New Date(File.GetLastWriteTime(Replace(System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.CodeBase), "file:\", "") & "\PunchClock.Time.exe").Ticks)

        Dim Local As New cLocalSettings(Replace(System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.CodeBase), "file:\", "") & "\")

        Local.LoadSettings()

        ' None of the three data sources is configured, so the settings screen opens and the timer
        ' and remote server stay off.
        If Local.SQLCEFilename = "" And Local.OLEFilename = "" And Local.SQLDatabaseSource = "" Then

            tmrState.Enabled = False
            mInError = True

            LaunchSettings()

        Else

            mInError = False

            StartTerminal()

            ' Port 8000 must match the firewall entries written in ValidateRegister.
            mRpcRemote.mPort = 8000

            mRpcRemote.StartServer(8000)

            ApplyCertificate()

        End If

        Me.lblVersion.Text = My.Application.Info.Version.ToString

    End Sub

    Private Sub ApplyCertificate()

        ' The certificate is fetched on the first call (Ticks still 0) and again whenever the
        ' stored hour differs from the current hour.
        If mCertDate.Ticks = 0 Or mCertDate.Hour <> Now.Hour Then

            mCertDate = Now

            Try
                mCertificate.GetCertificate()
            Catch ex As Exception
                ' No certificate stored: the title shows no client name and nothing is revoked.
            End Try
            Me.picTitle.Refresh()

            If mCertificate.Revocated = True Then

                mInError = True
                ' The lock panel shows "Système suspendu" for a revoked certificate.
                mIsLocked = True

            End If
        End If
    End Sub

    Private Sub StartTerminal()

        Me.txtMat.ContextMenuStrip = New ContextMenuStrip

        LoadSettings()

        CenterPanel(Me.pnlMAINGoto)
        CenterPanel(Me.pnlMAINHome)
        CenterPanel(Me.pnlMAINmsg)
        CenterPanel(Me.pnlMAINError)
        CenterPanel(Me.pnlMAINproject)
        CenterPanel(Me.pnlRegister)
        CenterPanel(Me.pnlPassword)

        SubscribeTerminal()
        ValidateRegister()

        Me.tmrState.Enabled = True

    End Sub

    Private Sub ValidateRegister()

        Try
            ' A missing value comes back as Nothing, which equals "" in VB, so only absent entries
            ' are written. Writing under HKLM usually needs admin rights, and any failure is
            ' ignored.
            If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\ControlSet001\Services\SharedAccess\Parameters\FirewallPolicy\DomainProfile\GloballyOpenPorts\List", "8000:TCP", Nothing) = "" Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SYSTEM\ControlSet001\Services\SharedAccess\Parameters\FirewallPolicy\DomainProfile\GloballyOpenPorts\List", "8000:TCP", "8000:TCP:*:Enabled:8000")

            End If

        Catch ex As Exception

        End Try


        Try

            If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\ControlSet001\Services\SharedAccess\Parameters\FirewallPolicy\StandardProfile\GloballyOpenPorts\List", "8000:TCP", Nothing) = "" Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SYSTEM\ControlSet001\Services\SharedAccess\Parameters\FirewallPolicy\StandardProfile\GloballyOpenPorts\List", "8000:TCP", "8000:TCP:*:Enabled:8000")

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub SubscribeTerminal()

        Try


            Dim sIP As String = String.Empty
            ' The first IPv4 address is used. If there is none, an empty address is sent.
            Dim arrIPs() As IPAddress = Dns.GetHostEntry(Dns.GetHostName).AddressList
            Dim i As Net.IPAddress
            For Each i In arrIPs
                If i.AddressFamily = Sockets.AddressFamily.InterNetwork Then
                    Dim objIP As Net.IPAddress
                    objIP = i

                    sIP = objIP.ToString
                    Exit For

                End If
            Next


            ' If this fails, the terminal simply stays unsubscribed; no error is shown.
            mTerminal.SubScribe(Dns.GetHostName, sIP, True)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub LoadSettings()

        Try

            mSettings.LoadSettings(Nothing)

            mLastDateSet = mSettings.DateSet

            Me.picLogo.SizeMode = PictureBoxSizeMode.AutoSize
            Me.picLogo.Image = mSettings.GetLogo()

            ' The logo is centered after AutoSize, so the width used is the image's own width.
            Me.picLogo.Left = (Me.pnlMAINHome.Width / 2) - (Me.picLogo.Width / 2)

            ' Success clears the error flag, which ends the retry loop in the timer tick.
            mInError = False
            ShowPanel(pnlMAINHome)

        Catch ex As Exception

            Me.lblErrorDetails.Text = "Message d'erreur: " & ex.Message

            ShowPanel(Me.pnlMAINError)
            mInError = True

        End Try

    End Sub

    Public Sub KeyPressed(ByVal KeyCode As System.Windows.Forms.Keys)

        ' Register and password keys are handled first. Goto keys are handled only when the ID box
        ' does not have focus.
        If pnlRegister.Visible = True Then
            ValidatePnlRegister(KeyCode)

        End If

        If Me.pnlPassword.Visible = True Then
            ValidatePnlPassword(KeyCode)

        End If

        If Me.pnlMAINHome.Visible = False Then
            Me.txtMat.Text = ""

        End If


        If Me.pnlMAINGoto.Visible = True Then
            Me.txtMat.Text = ""

        End If

        If Me.txtMat.Focused = False Then
            If Me.pnlMAINGoto.Visible = True Then
                ValidatePnlGoto(KeyCode)

            End If

        End If


    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrState.Tick

        ' The timer is stopped during the tick and restarted at the end, so a slow tick (for
        ' example reloading settings) cannot overlap the next one.
        tmrState.Enabled = False

        ' GetKeyState returns 0 only when NumLock is off and the key is not held, so the state is
        ' forced back on every tick.
        If GetKeyState(VK_NUMLOCK) = 0 Then
            numlockON()
        End If

        mInnerDelay += 1

        ' CInt(True) is -1 in VB, so the threshold is 3 ticks normally and 3 - 10 = -7 while in
        ' error. In error, the reset therefore runs on every tick.
        If mInnerDelay >= 3 + CInt(mInError) * 10 Then

            mInnerDelay = 0

            'Trnasistion en cours(Employé ID valide)?
            mServiceAccessible = False

            lblMsg1.ForeColor = Color.Black

            lblMsg1.Text = "Veuillez utiliser votre carte ou entrer votre numéro de matricule"
            SyncSettings()

        End If

        If pnlMAINHome.Visible = True Then

            txtMat.Focus()

            If mInnerDelay = 0 Then
                Me.Focus()

                txtMat.Text = ""

                txtMat.Focus()

                lblError.Visible = False
            End If

        End If

        If pnlMAINproject.Visible = True Then

            txtProject.Focus()

            If mInnerDelay = 0 Then

                txtProject.Text = ""

            End If
        End If

        If pnlPassword.Visible = True Then

            txtPassword.Focus()

            If mInnerDelay = 0 Then

                txtPassword.Text = ""

            End If

        End If

        If pnlMAINmsg.Visible = True And mInnerDelay = 0 Then
            ShowPanel(pnlMAINHome)
            txtMat.Text = ""
            txtMatSISO.Text = ""
        ElseIf pnlMAINmsg.Visible = True And mInnerDelay <> 0 Then
            txtMatSISO.Focus()
        End If

        ' Only the hour is left unpadded, for example 9:05:07.
        lblHour.Text = Now.Hour.ToString & ":" & Now.Minute.ToString.PadLeft(2, "0"c) & ":" & Now.Second.ToString.PadLeft(2, "0"c)
        lblDate.Text = Now.Day.ToString & " " & MonthName(Month(Now), True) & " " & Now.Year.ToString

        ' While in error, settings are reloaded on every tick until one load succeeds.
        If mInError Then
            'Une erreur est survenue
            LoadSettings()

        End If

        ' A lock overrides every other panel. A revoked certificate shows its own message in place
        ' of the manager-lock text.
        If mIsLocked Then
            'Terminal verrouillé par le gestionnaire
            ShowPanel(Me.pnlMAINError)

            If mCertificate.Revocated = True Then

                Me.lblErrorTitle.Text = "Système suspendu"
                Me.lblErrorDetails.Text = "Le certificat d'utilisation a été révoqué. L'utilisation du système n'est pas autorisé." & vbNewLine & "Message: " & mCertificate.Message

            Else

                Me.lblErrorTitle.Text = "Terminal verrouillé"
                Me.lblErrorDetails.Text = "Le terminal a été verrouillé par le gestionnaire."

            End If


            Me.BackgroundImage = My.Resources.ResShared.ImgWorkSpaceError

        ElseIf Me.pnlMAINError.Visible = True And mInError = False Then

            ShowPanel(pnlMAINHome)
            Me.BackgroundImage = My.Resources.ResShared.ImgWorkSpace

        End If

        If mInError Then

            Me.BackgroundImage = My.Resources.ResShared.ImgWorkSpaceError

        End If

        ' mWasInError holds the previous tick's state, so the home screen is restored only once,
        ' on the tick after recovery.
        If mIsLocked = False And mInError = False And mWasInError = True Then

            mWasInError = False

            ShowPanel(pnlMAINHome)
            Me.BackgroundImage = My.Resources.ResShared.ImgWorkSpace

        End If

        mWasInError = mInError

        tmrState.Enabled = True


    End Sub

    Private Sub ShowServiceMenu()
        ShowPasswordPanel()

    End Sub

    Private Sub ShowProjectState()

        ' With no project (ID 0 or less), the button keeps whatever text it had before.
        If mPunchInfo.ProjectID > 0 Then

            Dim objProject As New cProject

            objProject = objProject.GetProject(mPunchInfo.ProjectID)

            ' The title is cut to 24 characters so the suffix still fits on the button.
            If objProject.Title.Length > 24 Then
                btnDone.Text = objProject.Title.Substring(0, 24)
            Else
                btnDone.Text = objProject.Title
            End If

            If objProject.Completed Then

                btnDone.Enabled = False

                btnDone.Text = btnDone.Text & " (Complété)"

            Else

                btnDone.Enabled = True

                btnDone.Text = btnDone.Text & " /Terminer"

            End If

        End If

    End Sub

    Private Sub SetProjectAsFinished()
        If mPunchInfo.ProjectID > 0 Then

            Dim objProject As New cProject

            objProject = objProject.GetProject(mPunchInfo.ProjectID)

            objProject.SetProjectAsCompleted(objProject)
        End If

        ' The button is refreshed so it shows the project as completed and disabled.
        ShowProjectState()
    End Sub

    Private Sub ShowPasswordPanel()

            Me.txtPassword.Text = ""
            Me.txtPassword.Focus()

            ShowPanel(Me.pnlPassword)

    End Sub


    ''' <summary>
    ''' Runs every few idle seconds from the timer: the settings and the logo are loaded again when
    ''' the manager saved them since (DateSet changed, or they can't be read), and the certificate
    ''' is checked again once an hour.
    ''' </summary>
    Private Sub SyncSettings()

        Dim uSettings As New cSettings

        Try
            uSettings.LoadSettings(Nothing)
        Catch ex As Exception
        End Try

        If uSettings.DateSet <> mLastDateSet Then
            LoadSettings()
        End If

        ApplyCertificate()

    End Sub

#Region "Remote commands"

    ''' <summary>
    ''' The manager's commands (usrSettings, terminal tab). The RPC server raises ExecCmd on its own
    ''' thread and sends RetRpcCommand back once this returns; what the screen shows is posted to
    ''' the control's thread, so the answer never waits on it (a manager opened on this terminal
    ''' waits for the answer on that very thread).
    ''' </summary>
    Private Sub mRpcRemote_ExecCmd(ByVal RpcCommand As cRPCcommand, ByRef RetRpcCommand As cRPCcommand) Handles mRpcRemote.ExecCmd

        Dim bWindows As Boolean = (Environment.OSVersion.Platform = PlatformID.Win32NT)

        RetRpcCommand.Command = RpcCommand.Command

        Try
            Select Case RpcCommand.Command

                Case cRPCcommand.RpcCommand.GetDateTime
                    RetRpcCommand.Value = Now.ToString
                    RetRpcCommand.Success = True

                Case cRPCcommand.RpcCommand.ChangeDateTime
                    Dim uDate As Date = CDate(RpcCommand.Value)
                    ' Setting the system clock needs the right to; without it the answer is a failure.
                    If bWindows Then
                        Today = uDate
                        TimeOfDay = uDate
                        RetRpcCommand.Success = True
                    Else
                        RetRpcCommand.Success = RunSystemCommand("date", "-s """ & uDate.ToString("yyyy-MM-dd HH:mm:ss") & """")
                    End If
                    RetRpcCommand.Value = Now.ToString

                Case cRPCcommand.RpcCommand.Lock
                    ' The timer shows the "Terminal verrouillé" panel at its next tick.
                    mIsLocked = True
                    RetRpcCommand.Success = True

                Case cRPCcommand.RpcCommand.Unlock
                    ' A revoked certificate keeps the terminal locked.
                    mIsLocked = mCertificate.Revocated
                    RetRpcCommand.Success = Not mIsLocked

                Case cRPCcommand.RpcCommand.GetLockState
                    RetRpcCommand.Success = True

                Case cRPCcommand.RpcCommand.GetMacAddress
                    RetRpcCommand.Value = mTerminal.GetMacAddress
                    RetRpcCommand.Success = True

                Case cRPCcommand.RpcCommand.GetVersion
                    RetRpcCommand.Value = My.Application.Info.Version.ToString
                    RetRpcCommand.Success = True

                Case cRPCcommand.RpcCommand.SendMessage
                    Me.BeginInvoke(New MethodInvoker(Sub() MsgBox(RpcCommand.Value, MsgBoxStyle.Information, "Message du gestionnaire")))
                    RetRpcCommand.Success = True

                Case cRPCcommand.RpcCommand.ExecuteFile
                    Process.Start(RpcCommand.Value)
                    RetRpcCommand.Success = True

                Case cRPCcommand.RpcCommand.Update, cRPCcommand.RpcCommand.UpdateFromURL
                    Me.BeginInvoke(New MethodInvoker(Sub() ShowUpdater(RpcCommand)))
                    RetRpcCommand.Success = True

                Case cRPCcommand.RpcCommand.RestartApplication, cRPCcommand.RpcCommand.ShutDownSoftware
                    Me.BeginInvoke(New MethodInvoker(Sub() EndTerminal(RpcCommand.Command = cRPCcommand.RpcCommand.RestartApplication)))
                    RetRpcCommand.Success = True

                Case cRPCcommand.RpcCommand.RestartComputer
                    If bWindows Then
                        RetRpcCommand.Success = RunSystemCommand("shutdown", "/r /t 0")
                    Else
                        RetRpcCommand.Success = RunSystemCommand("shutdown", "-r now")
                    End If

            End Select

        Catch ex As Exception
            RetRpcCommand.Value = ex.Message
            RetRpcCommand.Success = False
        End Try

        RetRpcCommand.IsLocked = mIsLocked

    End Sub

    ''' <summary>
    ''' Runs a command of the system and tells whether it succeeded.
    ''' </summary>
    Private Function RunSystemCommand(ByVal FileName As String, ByVal Arguments As String) As Boolean

        Dim uStart As New ProcessStartInfo(FileName, Arguments)
        uStart.UseShellExecute = False
        uStart.CreateNoWindow = True

        Dim uProcess As Process = Process.Start(uStart)
        uProcess.WaitForExit()

        Return uProcess.ExitCode = 0

    End Function

    Private Sub ShowUpdater(ByVal RpcCommand As cRPCcommand)

        If RpcCommand.Command = cRPCcommand.RpcCommand.UpdateFromURL Then frmUpdater.URL = RpcCommand.Value
        frmUpdater.Show(Me.ParentForm)

    End Sub

    Private Sub EndTerminal(ByVal Restart As Boolean)

        ' Meanwhile the answer leaves for the manager.
        Sleep(1000)

        ' The port is freed first: a restarted kiosk listens on it at once.
        mRpcRemote.StopServer()
        If Restart Then
            ' The new kiosk waits for this one's end before its single-instance check (My.MyApplication).
            Environment.SetEnvironmentVariable("TEMPUS_RESTARTED_FROM", Process.GetCurrentProcess.Id.ToString)
            Application.Restart()
        End If
        End

    End Sub

#End Region

End Class
