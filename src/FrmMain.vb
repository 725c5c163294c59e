' Runs one RFID scanning station: an LLRP reader controller reports tag batches, asset tags for
' the current run are logged with a Core client, and a G400 IO unit drives the stack lights, audio
' and conveyer. Reader and Core events arrive on other threads, and each handler re-enters itself
' on the UI thread through BeginInvoke before it touches any state. Startup is chained. When the
' reader reports connected and Idle, the Core client is opened with the reader's activation key. A
' successful Core authentication then enables reading, and tag batches are handled only while
' mCoreIsAuthenticated is True. Every fault goes through SetSTMToBypass, which arms a one-shot
' pause timer. When that timer fires, the station pauses: the light goes red and tag batches are
' dropped until a technician signs off on the activate button. mSystemPaused, mOptionsOpen,
' mRunNum and mLastLoadingPoint are shared between the event handlers and decide whether each tag
' is processed.
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Threading
Imports RenleTro
Imports RenleTro.CabineTrack.Syritec.Core
Imports RenleTro.Logger
Imports RenleTro.Windows.Forms
Imports MELLELIO.CabineTrack.TagStructure
Imports Westwind.Utilities


Public Class FrmMain
    Public Const EVENTLOGGER_SOURCE As String = "Syritec.ScanningStations"
    Public Const EVENTLOGGER_LOGNAME As String = "Syritec"
    ''' <summary>
    ''' Event log entries written through this source use the event id to tell the cases apart: 1
    ''' for Core authenticated, 2 for Core authentication lost, 3 for reader connected, and 4 for a
    ''' reader disconnect or an expired reader startup.
    ''' </summary>
    Public elog As New EventLog(EVENTLOGGER_LOGNAME) With {.Source = EVENTLOGGER_SOURCE}          'Used for logging to the windows event viewer

    ''' <summary>
    ''' Is Nothing between CloseRFIDController and ConfigRFIDController, and ConfigRFIDController
    ''' builds a new controller only in that state. A non-Nothing value therefore blocks a rebuild
    ''' until the old controller is closed.
    ''' </summary>
    Protected mRFIDCtrl As LLRPControl                      'Our main RFID controller object
    Protected mRFIDCtrl_isConnected As Boolean

    ''' <summary>
    ''' Set when the reader is found disconnected. On the next connected event the controller is
    ''' closed and rebuilt once, and then the flag is cleared.
    ''' </summary>
    Private mReaderNeedsRestart As Boolean

    ''' <summary>
    ''' Holds the last state received in llrpCtrl_StatusChange. Several methods read it to decide
    ''' whether the scan flasher may be started or must be stopped.
    ''' </summary>
    Protected RFIDCtrlState As LLRPControl.CtrlState
    ''' <summary>
    ''' True while ConfigRFIDController waits for the reader to come up. Options_Click clears it so
    ''' that the startup-expiry timer stays silent while the options dialog is open.
    ''' </summary>
    Protected Shared mReaderCanError As Boolean = False
    ''' <summary>
    ''' Set on every connect. A later disconnect re-arms the startup-expiry timer only while this is
    ''' True, and then clears it, so a run of repeated disconnects re-arms the timer only once.
    ''' </summary>
    Protected ReaderConnectionStatusWasConnected As Boolean
    ''' <summary>
    ''' Created in OnLoad with timings taken from configuration. AddTag reports NowTracked only for
    ''' a tag it is not already tracking, which stops repeated reads of the same tag from being
    ''' logged again.
    ''' </summary>
    Protected Shared mTagMgr As TagManager
    Protected numTagsRead As Integer

    ''' <summary>
    ''' Flips on each tick of the beep-interval timer to alternate the G400 audio between off and
    ''' on.
    ''' </summary>
    Private mBeepToggle As Boolean                   'Variable used to control the audible state if G400 audio type is beep
    ''' <summary>
    ''' Set only when tmrPauseSystem fires and cleared only by a successful sign-off on the activate
    ''' button. While it is True, tag batches are ignored and the routine stack-light resets are
    ''' skipped.
    ''' </summary>
    Private mSystemPaused As Boolean                 'Variable used to determine if Pause system condition is true

    Private mUserIDs As List(Of String)
    ''' <summary>
    ''' Keys are the antenna numbers as strings "1" to "4". They are added once in OnLoad and
    ''' afterwards only reassigned, which a second Add would reject as a duplicate key.
    ''' </summary>
    Private mAntennaUserIds As New Dictionary(Of String, String)
    ''' <summary>
    ''' True while the options flow runs. llrpCtrl_TagsObserved drops every batch that arrives
    ''' during that time.
    ''' </summary>
    Private mOptionsOpen As Boolean

    ''' <summary>
    ''' Opened by llrpCtrl_StatusChange only when the reader is connected and Idle and no client
    ''' exists yet. ShutdownCoreClient sets it back to Nothing, so the next Idle report opens a
    ''' fresh client.
    ''' </summary>
    Private mCoreClient As CoreClientControl

    Private mCoreIsConnected As Boolean
    ''' <summary>
    ''' mCoreIsConnected is updated by the connection event and read during authentication.
    ''' mCoreIsAuthenticated gates both tag processing and every EnableRead call made after Core
    ''' comes up.
    ''' </summary>
    Private mCoreIsAuthenticated As Boolean

    'Variable used to distinguish between necessary info and asset track information on tag
    Private mIsAssetTag As Boolean

    Private mUplineTag As String
    Private mAssetSeqId As String

    Private mGridFontSize As Single

    ''' <summary>
    ''' Is Nothing when the G400 is disabled in configuration or failed to start, so most callers
    ''' test IsNot Nothing and IsRunning before they switch a light, the audio or the conveyer.
    ''' </summary>
    Protected mG400_IOCtrl As G400_IO
    Private mAntennaIndexes As Dictionary(Of String, Integer)

    Protected mTestCount As Integer
    ''' <summary>
    ''' Holds the sign-off dialog last shown. Both starting a run and releasing a pause require it
    ''' to close with OK.
    ''' </summary>
    Private mSignOffForm As FrmSignOff

    ''' <summary>
    ''' Records the amber light's phase for the flash timer. Setting it to True makes the next flash
    ''' tick turn the light off first.
    ''' </summary>
    Private mYellowLightOn As Boolean
    ''' <summary>
    ''' Holds the loading point of the last expected item scanned. A scan whose loading point
    ''' differs from a non-empty value here raises the anomaly alarm, and submitting a new run
    ''' resets it to empty.
    ''' </summary>
    Private mLastLoadingPoint As String
    ''' <summary>
    ''' Stays empty until a run is submitted through sign-off. While it is empty, scanned asset tags
    ''' are only displayed, and the station is armed to pause.
    ''' </summary>
    Private mRunNum As String

    Private mFlashColorIndex As Integer
    ''' <summary>
    ''' mFlashColorIndex is toggled between 0 and 1 to pick one of these two colours. Index 0
    ''' (LimeGreen) is also the steady colour for a reader that is not Idle.
    ''' </summary>
    Private mFlashColors() As Color = {Color.LimeGreen, Color.DodgerBlue}
    ''' <summary>
    ''' Stores the text handed to the SetSTMToBypass call that armed the pause. The text is shown in
    ''' a box when the pause takes effect, if MsgToggle is on.
    ''' </summary>
    Private mPauseMessage As String

    ''' <summary>
    ''' Sets up the loggers and then starts the reader controller and the tag manager inside a Try,
    ''' so a failure there is logged and the rest of the form still loads. The antenna map, G400 IO,
    ''' conveyer state, grid font and any persisted pause are applied next, in that order.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        If App.Configuration.VerboseLoggingEnabled Then
            AppLogger.Add(New FileLogger(LogLevel.Debug))
        Else
            AppLogger.Add(New FileLogger(LogLevel.Info))
        End If

        MyBase.OnLoad(e)

        'Restore the forms window state and settings
        RestoreWindowState()

        'Setup the windows event logger
        Dim logger As New WindowsEventLogLogger(LogLevel.Debug, EVENTLOGGER_LOGNAME, EVENTLOGGER_SOURCE)
        AppLogger.Add(logger)


        Try
            If App.Configuration.VerboseLoggingEnabled Then
                AppLogger.Add(New FileLogger(LogLevel.All))
            Else
                AppLogger.Add(New FileLogger(LogLevel.Info))
            End If

            'Configure and start the RFID Control
            ConfigRFIDController()

            'Setup and start the Tag Manager object.
            mTagMgr = New TagManager(0, App.Configuration.RescanResetTmr * 1000, App.Configuration.RFID_ScanTime_Sec * 1000, (App.Configuration.RFID_ScanTime_Sec / 2) * 1000)

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "OnLoad - ", ex.Message & vbCrLf & ex.ToString)
        End Try

        'Map each antenna number to its user id
        mAntennaUserIds.Add("1", App.Configuration.Ant1UserId)
        mAntennaUserIds.Add("2", App.Configuration.Ant2UserId)
        mAntennaUserIds.Add("3", App.Configuration.Ant3UserId)
        mAntennaUserIds.Add("4", App.Configuration.Ant4UserId)

        'Get Approved user IDs from the string list - used to validate session
        mUserIDs = App.Configuration.UserIDs.Split("/"c).ToList

        'Initialize and start the G400 IO Thread control.
        ConfigAndStartG400_IO()

        ' A FreeFlow conveyer is held off at startup, and any other conveyer type is switched on.
        ' Nothing happens when no G400 controller exists.
        If App.Configuration.ConveyerType = "FreeFlow" Then
            If mG400_IOCtrl IsNot Nothing Then
                'Disable the conveyer
                mG400_IOCtrl.SetConveyer(False)
            End If
        Else
            If mG400_IOCtrl IsNot Nothing Then
                'Enable the conveyer
                mG400_IOCtrl.SetConveyer(True)
            End If
        End If

        ' Maps the configured size name to points. An unrecognised name falls back to 18, the same
        ' size as "Large".
        Select Case App.Configuration.View_Font_Size
            Case "Average"      '14 Points
                mGridFontSize = 14
            Case "Large"        '18 Points
                mGridFontSize = 18
            Case "Extra Large"  '22 Points
                mGridFontSize = 22
            Case Else           '18 Points
                mGridFontSize = 18
        End Select
        dgvRunItems.DefaultCellStyle.Font = New Font("Arial", mGridFontSize, FontStyle.Regular)

        ' A pause saved in configuration before the last shutdown is not applied at once. It only
        ' arms the pause timer, so the station pauses again once PauseSystemTimer seconds have
        ' passed.
        If App.Configuration.PauseSystem Then
            SetSTMToBypass("System is in Pause/Bypass Mode")
        End If

        ' The calibration prompt is shown only when all four antenna user IDs still hold this same
        ' text. The timer disables itself on its first tick, so the prompt appears once.
        If App.Configuration.Ant1UserId = "Left Left Phone Cord Faces the Wall" And 'Used to display warning message to calibrate antennas
           App.Configuration.Ant2UserId = "Left Left Phone Cord Faces the Wall" And
           App.Configuration.Ant3UserId = "Left Left Phone Cord Faces the Wall" And
           App.Configuration.Ant4UserId = "Left Left Phone Cord Faces the Wall" Then

            tmrAntennaIDReset.Enabled = True
        End If

        Tag128ShippingFactory.Register()

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Shuts things down in order: window state is saved, the Core session is closed, the tag
    ''' manager is released, the reader is closed and the G400 is stopped. Each shutdown step can
    ''' block the UI thread for a few seconds.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As System.Windows.Forms.FormClosingEventArgs)
        MyBase.OnFormClosing(e)
        SaveWindowState()

        'Close the session and logout
        ShutdownCoreClient()
        mTagMgr = Nothing

        'Shutdown the RFID Control
        CloseRFIDController()

        'Terminate G400 IO
        shutdownG400_IO()

        ' Only processes named "Text Input" that have no main window title are killed. Instances
        ' that show a window are left running.
        Dim readerProcesses() As Process = Process.GetProcessesByName("Text Input") 'Shut down all instances of readers
        For Each p As Process In readerProcesses
            If p.MainWindowTitle = "" Then
                p.Kill()
            End If
        Next
    End Sub

    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        MyBase.OnFormClosed(e)
    End Sub

    ''' <summary>
    ''' If the reader is not both connected and running, its handlers are detached and the
    ''' controller is discarded. CloseBtnMenu then builds a new one when the menu closes, so opening
    ''' the menu also serves as a reconnect attempt.
    ''' </summary>
    Private Sub Options_MenuOpened(sender As Object, e As System.EventArgs) Handles btnMenu.Click
        If Not mRFIDCtrl.IsConnected Or Not mRFIDCtrl.IsRunning Then
            RemoveHandler mRFIDCtrl.ConnectionStatusChanged, AddressOf LLRPControl_ConnectionStatusChanged
            RemoveHandler mRFIDCtrl.StatusChange, AddressOf llrpCtrl_StatusChange
            RemoveHandler mRFIDCtrl.TagsObserved, AddressOf llrpCtrl_TagsObserved
            mRFIDCtrl.Shutdown()
            mRFIDCtrl = Nothing
        End If
        cmsMenu.Show(btnMenu.PointToScreen(New Point(0, 0)), ToolStripDropDownDirection.AboveRight)
    End Sub

    ''' <summary>
    ''' Rebuilds the reader controller only if opening the menu discarded it. A healthy controller
    ''' is kept as it was.
    ''' </summary>
    Private Sub CloseBtnMenu(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles cmsMenu.Closed
        If mRFIDCtrl Is Nothing Then
            ConfigRFIDController()
        End If
    End Sub

    ''' <summary>
    ''' Releases a paused station after a technician signs off, but only while the Core client is
    ''' running. It silences the audio, turns off all lights, waits 2.5 seconds on the UI thread,
    ''' stops the conveyer, restarts the scanning display and clears the persisted pause.
    ''' </summary>
    Private Sub ActivateTriggerFunc_Click(sender As Object, e As EventArgs) Handles btnActivateFunc.Click
        If btnActivateFunc.Enabled Then

            mSignOffForm = New FrmSignOff("tech")
            If mSignOffForm.ShowDialog() = DialogResult.OK Then
                If mCoreClient IsNot Nothing AndAlso mCoreClient.IsRunning Then
                    If mG400_IOCtrl IsNot Nothing AndAlso mG400_IOCtrl.IsRunning Then

                        'Change audio type and check state of audio output type
                        If App.Configuration.UseAudio Then
                            mG400_IOCtrl.SetAudibleState(False)
                            tmrAudioBeepInterval.Enabled = False
                        End If

                        'Turn off all stack lights
                        mG400_IOCtrl.SetSLAmber(False)
                        mG400_IOCtrl.SetSLRed(False)
                        mG400_IOCtrl.SetSLGreen(False)

                        'Stop the conveyer
                        System.Threading.Thread.Sleep(2500)
                        mG400_IOCtrl.SetConveyer(False)
                    End If
                    ' mRunNum decides which status is shown, but the text displays the run number
                    ' box as it reads now, which can differ from the run actually in progress.
                    If mRunNum = "" Then
                        lblRdrState.Text = "NO RUN NUM ENTERED"
                    Else
                        lblRdrState.Text = "Scanning for Run Num :  " & txtRunNum.Text
                    End If

                    ' The flasher starts only when the status reads "Scanning", that is, when a
                    ' run number exists.
                    If lblRdrState.Text.Contains("Scanning") Then 'Light flashing between green and blue
                        If mCoreClient IsNot Nothing And mRFIDCtrl.IsConnected Then
                            SetRedDotFlashing(True)
                        End If
                    End If

                    ' Disabling the button, clearing mSystemPaused and writing PauseSystem as
                    ' False together end the pause. SetSTMToBypass can only arm a new pause after
                    ' mSystemPaused is False again.
                    btnActivateFunc.Enabled = False
                    mSystemPaused = False
                    App.Configuration.PauseSystem = False
                    App.Configuration.Write()
                Else
                    ' System not connected to Core
                    BigMessageBox.Show("You cannot reset the system" &
                                       " because the system is not connected to Core.",
                                       "System not Connected",
                                       MessageBoxButtons.OK,
                                       MessageBoxIcon.Warning,
                                       MessageBoxDefaultButton.Button1,
                                       CType(0, MessageBoxOptions))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts a new run. Nothing happens unless the Core client is running and the station is not
    ''' paused. A non-empty grid with unscanned rows needs confirmation, an empty run number is
    ''' refused, and the run changes only after a technician signs off.
    ''' </summary>
    Private Sub btnSubmit_Click(sender As Object, e As EventArgs) Handles btnSubmit.Click
        'Start a new run
        If mCoreClient IsNot Nothing AndAlso mCoreClient.IsRunning AndAlso Not mSystemPaused Then

            'Check if the item list is empty
            If dgvRunItems.Rows.Count > 0 Then

                Dim runIsComplete As Boolean = True
                For Each row As DataGridViewRow In dgvRunItems.Rows
                    ' Rows inserted from Core's remaining-items list keep the Empty background
                    ' until they are scanned, at which point they turn LightGreen. Red-dot extras
                    ' are Red. A single Empty row is therefore enough to treat the run as
                    ' unfinished.
                    If row.DefaultCellStyle.BackColor = Color.Empty Then
                        runIsComplete = False
                        Exit For
                    End If
                Next

                If runIsComplete = False Then
                    If MsgBox("The previous run is not empty!" & vbCrLf &
                                  " Do you wish to proceed and erase the previous run items?",
                        MsgBoxStyle.YesNo,
                        "Run Submission") = MsgBoxResult.No Then
                        Return
                    End If
                End If
            End If

            'Validate the run number
            If txtRunNum.Text.Trim = "" Then
                BigMessageBox.Show("Please Enter A Valid Run Number",
                                   "No Run Number Entered",
                                   MessageBoxButtons.OK,
                                   MessageBoxIcon.Warning,
                                   MessageBoxDefaultButton.Button1,
                                   CType(0, MessageBoxOptions))
                Exit Sub  'Don't start if no runnum is entered
            End If

            mSignOffForm = New FrmSignOff("tech")
            If mSignOffForm.ShowDialog() = DialogResult.OK Then
                dgvRunItems.Rows.Clear()
                ' The external scrollbar's maximum is always the row count plus 3. With the grid
                ' just cleared it becomes 3.
                dgvScrollBar.Maximum = dgvRunItems.RowCount + 3
                ' Later scans use this value when they log with Core and when they decide whether
                ' a run exists. It is taken from the text box only at this point.
                mRunNum = txtRunNum.Text 'RunNum Used as identifier for staging station
                mLastLoadingPoint = "" 'Reset the last loading point
                lblCount.Text = ""
                lblRdrState.Text = "Scanning for Run Num :  " & txtRunNum.Text

                If RFIDCtrlState = LLRPControl.CtrlState.Running Then SetRedDotFlashing(True)

                ' For any conveyer type other than FreeFlow, the conveyer is stopped 2.5 seconds
                ' after a new run starts. The UI thread is blocked during that wait.
                If App.Configuration.ConveyerType <> "FreeFlow" Then
                    System.Threading.Thread.Sleep(2500)
                    If mG400_IOCtrl IsNot Nothing Then mG400_IOCtrl.SetConveyer(False)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Opens the options behind the installed password. Reading and the G400 are stopped while the
    ''' dialog is open. Afterwards the code compares saved settings and restarts only the Core
    ''' client, reader or G400 link whose address changed, then reapplies the conveyer, display and
    ''' antenna settings.
    ''' </summary>
    Private Sub Options_Click(sender As Object, e As EventArgs) Handles mnuOptions.Click
        Try
            'Stop tag processing while the options are open
            mOptionsOpen = True

            'Stop the system from timing out
            mReaderCanError = False

            Dim resourceCode As String = App.Configuration.InstalledResourceCode
            Dim cancelled As Boolean = False
            ' InstalledResourceCode must hold the hashed form of the password, because
            ' CheckPasswordEntry compares hashes. On a wrong password or a cancel,
            ' CheckPasswordEntry has already re-enabled reading, so this method only clears
            ' mOptionsOpen.
            Dim passwordOk As Boolean = CheckPasswordEntry(resourceCode, cancelled)
            If Not passwordOk Then
                mOptionsOpen = False
                Return
            End If

            ' The conveyer is switched on before the G400 link is shut down, so it stays in that
            ' state while the options dialog is open.
            If mG400_IOCtrl IsNot Nothing Then
                'Turn on the conveyer
                mG400_IOCtrl.SetConveyer(True)
            End If

            If RFIDCtrlState = LLRPControl.CtrlState.Running Then SetRedDotFlashing(False)
            mRFIDCtrl.DisableRead()

            shutdownG400_IO()

            Using frmNewOptions As New FrmOptions(Not passwordOk, mRFIDCtrl)
                ' The three addresses are captured before the dialog opens. Comparing them
                ' afterwards limits restarts to the links whose setting actually changed.
                Dim CoreEndPointName_PrevValue As String = App.Configuration.CoreEndPointName
                Dim G400IPAddress_PrevValue As String = App.Configuration.G400IPAddress
                Dim Impinj_Reader_Address_PrevValue As String = App.Configuration.Impinj_Reader_Address

                frmNewOptions.ShowDialog()

                'Shutdown Core client if endpoint name changed
                If Not CoreEndPointName_PrevValue = App.Configuration.CoreEndPointName Then
                    ShutdownCoreClient()
                End If

                'Restart impinj reader if reader ethernet address changed
                If Not Impinj_Reader_Address_PrevValue = App.Configuration.Impinj_Reader_Address Then
                    CloseRFIDController()
                    ConfigRFIDController()
                End If

                ' Whatever shutdownG400_IO leaves, the next call creates a new G400_IO from the
                ' current address whenever the G400 is enabled.
                If Not G400IPAddress_PrevValue = App.Configuration.G400IPAddress Then
                    shutdownG400_IO()
                End If

                'Start up the G400 if it is online
                ConfigAndStartG400_IO()

                ' A paused station keeps the conveyer exactly as the options flow left it.
                ' Otherwise FreeFlow stops the conveyer, and other types run it unless the status
                ' reads "Select Tags...".
                If mSystemPaused = False Then
                    If App.Configuration.ConveyerType = "FreeFlow" Then
                        If mG400_IOCtrl IsNot Nothing Then
                            'Disable the conveyer
                            mG400_IOCtrl.SetConveyer(False)
                        End If
                    Else
                        If mG400_IOCtrl IsNot Nothing Then
                            'Ensure the Conveyer is running if it is enabled
                            If lblRdrState.Text <> "Select Tags..." Then
                                mG400_IOCtrl.SetConveyer(True)
                            Else
                                mG400_IOCtrl.SetConveyer(False)
                            End If
                        End If
                    End If
                End If
                lblStationName.Text = App.Configuration.StationName

                If lblRdrState.Text.Contains("Scanning") Then 'Light flashing between green and blue
                    If RFIDCtrlState = LLRPControl.CtrlState.Running And mCoreClient IsNot Nothing Then
                        SetRedDotFlashing(True)
                    End If
                End If

                'Update users/antennas if other properties changed
                If Not mAntennaUserIds("1") = App.Configuration.Ant1UserId Then                      'This is the user ID that is sent to server
                    mAntennaUserIds("1") = App.Configuration.Ant1UserId                       'If user name changes, have same antenna associated with user
                End If
                If Not mAntennaUserIds("2") = App.Configuration.Ant2UserId Then
                    mAntennaUserIds("2") = App.Configuration.Ant2UserId
                End If
                If Not mAntennaUserIds("3") = App.Configuration.Ant3UserId Then
                    mAntennaUserIds("3") = App.Configuration.Ant3UserId
                End If
                If Not mAntennaUserIds("4") = App.Configuration.Ant4UserId Then
                    mAntennaUserIds("4") = App.Configuration.Ant4UserId
                End If

                Select Case App.Configuration.View_Font_Size
                    Case "Average"      '14 Points
                        mGridFontSize = 14
                    Case "Large"        '18 Points
                        mGridFontSize = 18
                    Case "Extra Large"  '22 Points
                        mGridFontSize = 22
                    Case Else           '18 Points
                        mGridFontSize = 18
                End Select
                dgvRunItems.DefaultCellStyle.Font = New Font("Arial", mGridFontSize, FontStyle.Regular)

                'Update Tag Control
                UpdateAntennaConfig()
                ' The tag manager's removal timeout follows RescanResetTmr at once. For example, 5
                ' seconds becomes 5000 ms. The other timings passed to its constructor are not
                ' refreshed here.
                mTagMgr.Remove_TimeOut = (App.Configuration.RescanResetTmr) * 1000
                ' Reading resumes only when Core is authenticated. Otherwise it waits for
                ' CoreClient_AuthenticationChanged to enable it.
                If mCoreIsAuthenticated AndAlso mRFIDCtrl IsNot Nothing Then mRFIDCtrl.EnableRead(LLRPControl.CtrlEventId.EnableRead)
            End Using


        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "Options_Click - ", ex)
        End Try

        ' Sits outside the Try, so tag processing resumes even when the options flow throws.
        mOptionsOpen = False
    End Sub

    Private Sub CloseMenu_Click(sender As Object, e As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Toggles red-dot mode and persists it at once. The station label gains the " (Red Dot)"
    ''' suffix and a red background while the mode is on.
    ''' </summary>
    Private Sub RedDot_Click(sender As Object, e As EventArgs) Handles mnuRedDot.Click
        If App.Configuration.RedDotMode = True Then
            App.Configuration.RedDotMode = False
        Else
            App.Configuration.RedDotMode = True
        End If
        App.Configuration.Write()
        lblStationName.Text = App.Configuration.StationName & If(App.Configuration.RedDotMode, " (Red Dot)", "")
        lblStationName.BackColor = If(App.Configuration.RedDotMode, Color.Red, Color.AntiqueWhite)
    End Sub

    Private Sub tmrReaderStartupExpire_Tick(sender As Object, e As EventArgs) Handles tmrReaderStartupExpire.Tick
        'tmrReaderStartupExpire is enabled at the end of ConfigRFIDController.
        'So if mReaderCanError is true and the reader is not running when the timer fires,
        'then this function will be entered.
        Try
            ' The error is reported only while ConfigRFIDController's wait is still armed and no
            ' Running state has been reported.
            If mReaderCanError = True And Not RFIDCtrlState = LLRPControl.CtrlState.Running Then
                'Disable this timer.  If we are here and mReaderCanError is still true, then we
                'have an error so disable tmrReaderStartupExpire.
                tmrReaderStartupExpire.Enabled = False

                'Log it
                AppLogger.LogMsg(LogLevel.Debug, "TIMER EXPIRED - READER STARTUP - tmrReaderStartupExpire_Tick")

                BigMessageBox.Show("Reader cannot be accessed." &
                                   " Check the physical connection" &
                                   " of the reader.",
                                   "Reader cannot be Accessed.",
                                   MessageBoxButtons.OK,
                                   MessageBoxIcon.Error,
                                   MessageBoxDefaultButton.Button1,
                                   CType(0, MessageBoxOptions))

                ' If the reader is still not connected after the message box closes, it is marked
                ' for a restart and the station is armed to pause. This matches the disconnect
                ' branch of LLRPControl_ConnectionStatusChanged.
                If Not mRFIDCtrl.IsConnected Then
                    lblReaderStatus.Text = String.Format(lblReaderStatus.Tag.ToString(), "NOT CONNECTED")
                    lblReaderStatus.BackColor = Color.Red
                    lblReaderStatus.ForeColor = Color.White
                    mReaderNeedsRestart = True

                    SetSTMToBypass("Reader Project Error")

                    'Log the error if this didn't happen before
                    If ReaderConnectionStatusWasConnected Then
                        tmrReaderStartupExpire.Enabled = True
                        ReaderConnectionStatusWasConnected = False
                        AppLogger.LogMsg(LogLevel.Debug, "TIMER EXPIRED - READER STARTUP - tmrReaderStartupExpire_Tick - ReaderConnectionStatusWasConnected = ", ReaderConnectionStatusWasConnected.ToString)
                    End If

                    Dim Message As String
                    Message = "Station " & App.Configuration.StationName & ", reader was connected"
                    EventLog.WriteEntry(elog.Source, Message, EventLogEntryType.Information, 4)   'Group everything under the Syritec Application Log
                End If
            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "tmrReaderStartupExpire_Tick - ", ex.Message & vbCrLf & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' A one-shot timer. It clears the green or amber signal a scan set and stops any yellow
    ''' flashing and its audio. It then sets mYellowLightOn to True so the next flash sequence
    ''' starts with the light off.
    ''' </summary>
    Private Sub StackLightReset_Tick(sender As Object, e As EventArgs) Handles tmrStackLightReset.Tick
        'General Stacklight reset timer
        If mG400_IOCtrl IsNot Nothing AndAlso mG400_IOCtrl.IsRunning Then
            If mSystemPaused = False Then
                mG400_IOCtrl.SetSLAmber(False)
                mG400_IOCtrl.SetSLRed(False)
                mG400_IOCtrl.SetSLGreen(False)
            End If
        End If

        'Stop flashing yellow light
        If tmrYellowLightFlash.Enabled = True Then
            tmrYellowLightFlash.Enabled = False
            mG400_IOCtrl.SetAudibleState(False)
        End If

        tmrStackLightReset.Enabled = False

        mYellowLightOn = True
    End Sub
    Private Sub YellowLightFlash_Tick(sender As Object, e As EventArgs) Handles tmrYellowLightFlash.Tick
        'Flash the yellow light
        If mG400_IOCtrl IsNot Nothing AndAlso mG400_IOCtrl.IsRunning Then
            ' While paused, the red pause light stays untouched. Otherwise each tick inverts the
            ' amber light and keeps red and green off.
            If mSystemPaused = False Then
                'If the light was on last time, then turn the light off
                If mYellowLightOn = True Then
                    mG400_IOCtrl.SetSLAmber(False)
                    mG400_IOCtrl.SetSLRed(False)
                    mG400_IOCtrl.SetSLGreen(False)
                    mYellowLightOn = False
                Else
                    'If it was off last time, then turn the light on
                    mG400_IOCtrl.SetSLAmber(True)
                    mG400_IOCtrl.SetSLRed(False)
                    mG400_IOCtrl.SetSLGreen(False)
                    mYellowLightOn = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Carries out the pause that SetSTMToBypass armed. It fires once, then starts the audio alarm,
    ''' turns on the red light and runs the conveyer. It also stops the flasher, enables the
    ''' activate button and persists PauseSystem so a restart comes back paused.
    ''' </summary>
    Private Sub tmrPauseSystem_Tick(sender As Object, e As EventArgs) Handles tmrPauseSystem.Tick
        'Turn off the tmrPauseSystem timer
        tmrPauseSystem.Enabled = False

        mSystemPaused = True

        If mG400_IOCtrl IsNot Nothing AndAlso mG400_IOCtrl.IsRunning Then
            If App.Configuration.UseAudio Then
                mG400_IOCtrl.SetAudibleState(True)

                ' A G400BeepTmr of 0 gives a 1-second alarm tick. In that case G400AudioAlarm_Tick
                ' never silences the alarm, so the audio continues until a sign-off or a reconnect
                ' turns it off. A value of 3 gives 3000 ms and a single timed alarm.
                If App.Configuration.G400BeepTmr = 0 Then
                    tmrAudioAlarm.Interval = 1000
                Else
                    tmrAudioAlarm.Interval = App.Configuration.G400BeepTmr * 1000
                End If

                tmrAudioAlarm.Enabled = True

                ' Only the "BEEP" audio type pulses the sound through the beep-interval timer. Any
                ' other type leaves the audio steadily on.
                If App.Configuration.G400AudioType = "BEEP" Then
                    tmrAudioBeepInterval.Enabled = True
                End If
            End If

            'Red light while paused
            mG400_IOCtrl.SetSLRed(True)
            mG400_IOCtrl.SetSLAmber(False)
            mG400_IOCtrl.SetSLGreen(False)
            mG400_IOCtrl.SetConveyer(True)

        End If
        If RFIDCtrlState = LLRPControl.CtrlState.Running Or RFIDCtrlState = LLRPControl.CtrlState.Initializing Then SetRedDotFlashing(False)
        lblRdrState.Text = "SYSTEM PAUSED"
        btnActivateFunc.Enabled = True
        btnActivateFunc.Image = My.Resources.No_Border_bullet_ball_glass_red_Large
        App.Configuration.PauseSystem = True
        App.Configuration.Write()
        If App.Configuration.MsgToggle = True Then
            BigMessageBox.Show(mPauseMessage,
                               "System in Pause or Bypass Mode",
                               MessageBoxButtons.OK,
                               MessageBoxIcon.Warning,
                               MessageBoxDefaultButton.Button1,
                               CType(0, MessageBoxOptions))
        End If
    End Sub

    ''' <summary>
    ''' Fires once, because it disables itself before showing the calibration reminder that OnLoad
    ''' arranged.
    ''' </summary>
    Private Sub tmrAntennaIDReset_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAntennaIDReset.Tick
        'Displays warning message to calibrate antennas
        tmrAntennaIDReset.Enabled = False
        BigMessageBox.Show("Calibrate Antennas from Reader Configuration Menu.",
                           "Calibrate Antennas",
                           MessageBoxButtons.OK,
                           MessageBoxIcon.Information,
                           MessageBoxDefaultButton.Button1,
                           CType(0, MessageBoxOptions))
    End Sub

    ''' <summary>
    ''' Mirrors the external scrollbar onto the grid. The guard skips the move while the grid
    ''' reports no displayed row (-1), for example when it is empty.
    ''' </summary>
    Private Sub dgvScrollBar_Scroll(sender As Object, e As ScrollEventArgs) Handles dgvScrollBar.Scroll
        If dgvRunItems.FirstDisplayedScrollingRowIndex >= 0 Then
            dgvRunItems.FirstDisplayedScrollingRowIndex = e.NewValue
        End If
    End Sub

    ''' <summary>
    ''' Only vertical scrolling of the grid is copied back to the external scrollbar.
    ''' </summary>
    Private Sub dgvRunItems_Scroll(sender As Object, e As ScrollEventArgs) Handles dgvRunItems.Scroll
        If e.ScrollOrientation = ScrollOrientation.VerticalScroll Then
            dgvScrollBar.Value = e.NewValue
        End If
    End Sub

    ''' <summary>
    ''' Applies only the station label text and its red-dot colour from configuration, then writes
    ''' configuration back. The Bounds and WindowState that SaveWindowState stores are not read
    ''' here.
    ''' </summary>
    Protected Sub RestoreWindowState()
        'Set the station name and window color.
        lblStationName.Text = App.Configuration.StationName & If(App.Configuration.RedDotMode, " (Red Dot)", "")
        lblStationName.BackColor = If(App.Configuration.RedDotMode, Color.Red, Color.AntiqueWhite)

        App.Configuration.Write()
    End Sub

    Protected Sub SaveWindowState()
        'Save the current window state of the program before exit

        If Me.WindowState = FormWindowState.Normal Then
            App.Configuration.Bounds = Me.Bounds
        Else
            App.Configuration.Bounds = Me.RestoreBounds
        End If

        App.Configuration.WindowState = Me.WindowState

        App.Configuration.Previous_Time_Interval = Date.Now     'Used to validate session of use

        App.Configuration.Write()
    End Sub

    ''' <summary>
    ''' Shows the password dialog. It hashes the entered text with EncryptStringSHA256 and compares
    ''' the resulting string with the stored value. It returns True only on a match, and returns
    ''' False on a mismatch, a cancel (which also sets Cancelled) or an exception. On a mismatch or
    ''' a cancel it re-enables reading and the scan flasher itself.
    ''' </summary>
    Protected Function CheckPasswordEntry(EncryptedValidPassword As String, Optional ByRef Cancelled As Boolean = False) As Boolean
        Dim PasswordIsValid As Boolean = False

        Try
            Using frmEnter As New FrmEnterPassword
                If frmEnter.ShowDialog() = DialogResult.OK Then
                    If Utility.Security.EncryptStringSHA256(frmEnter.Password) = EncryptedValidPassword Then
                        PasswordIsValid = True
                    Else
                        MessageBox.Show(text:="Invalid Password",
                                        caption:="Incorrect Password",
                                        buttons:=MessageBoxButtons.OK,
                                        icon:=MessageBoxIcon.Warning)
                        If Not mRFIDCtrl Is Nothing Then
                            mRFIDCtrl.EnableRead(LLRPControl.CtrlEventId.EnableRead)
                            If lblRdrState.Text.Contains("Scanning") Then  'Light flashing between green and blue
                                If mCoreClient IsNot Nothing And mRFIDCtrl.IsConnected Then
                                    SetRedDotFlashing(True)
                                End If
                            End If
                        End If
                    End If
                Else
                    Cancelled = True
                    If Not mRFIDCtrl Is Nothing Then
                        mRFIDCtrl.EnableRead(LLRPControl.CtrlEventId.EnableRead)
                        If lblRdrState.Text.Contains("Scanning") Then  'Light flashing between green and blue
                            If mCoreClient IsNot Nothing And mRFIDCtrl.IsConnected Then
                                SetRedDotFlashing(True)
                            End If
                        End If
                    End If
                End If

            End Using
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "CheckPasswordEntry", ex)
        End Try

        Return PasswordIsValid

    End Function

    ''' <summary>
    ''' Arms the delayed pause only when the station is not already paused and no countdown is
    ''' running. The first message therefore wins, and later calls during the countdown are dropped.
    ''' For example, PauseSystemTimer 10 pauses the station 10000 ms after the first call.
    ''' </summary>
    Private Sub SetSTMToBypass(ByVal Msg As String)
        If mSystemPaused = False And tmrPauseSystem.Enabled = False Then
            mPauseMessage = Msg
            tmrPauseSystem.Interval = App.Configuration.PauseSystemTimer * 1000
            tmrPauseSystem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' XOR with 1 alternates the index 0, 1, 0 and so on. Both status labels take the matching
    ''' colour from mFlashColors on each tick.
    ''' </summary>
    Private Sub ToggleRedDotFlash_Tick(sender As Object, e As EventArgs) Handles tmrScanFlasher.Tick
        mFlashColorIndex = mFlashColorIndex Xor 1
        lblReaderStatus.BackColor = mFlashColors(mFlashColorIndex)
        lblRdrState.BackColor = mFlashColors(mFlashColorIndex)
    End Sub

    ''' <summary>
    ''' Starting at index 0 means the first 500 ms tick switches to DodgerBlue. When stopped, the
    ''' reader label is Red if the reader is Idle and LimeGreen otherwise, and the state label
    ''' returns to its default colour.
    ''' </summary>
    Private Sub SetRedDotFlashing(ByVal Turn_RedDot_Flasher_On As Boolean)
        If Turn_RedDot_Flasher_On = True Then
            'Set the colors to the RUNNING colors
            mFlashColorIndex = 0
            tmrScanFlasher.Interval = 500
            tmrScanFlasher.Enabled = True
        Else
            tmrScanFlasher.Enabled = False
            If RFIDCtrlState = LLRPControl.CtrlState.Idle Then
                lblReaderStatus.BackColor = Color.Red
            Else
                lblReaderStatus.BackColor = mFlashColors(0)
            End If
            lblRdrState.BackColor = Color.Empty
        End If
    End Sub

    ''' <summary>
    ''' Builds a reader controller only when none exists. It maps the configured strings to a reader
    ''' mode, search mode and session. Unknown strings fall back to AutoSet, Single_Target and
    ''' Session1. It then wires the three events, starts the controller and arms the startup-expiry
    ''' timer.
    ''' </summary>
    Private Sub ConfigRFIDController()
        If mRFIDCtrl Is Nothing Then
            'Setup the llrpcontrol object to connect to our reader
            mRFIDCtrl = New LLRPControl(App.Configuration.Impinj_Reader_Address)
            Dim NewMode As New LLRPControl.RFIDMode

            'Set all config parameters for the reader.
            Select Case App.Configuration.RFID_ReaderMode
                Case "MaxThroughput"
                    NewMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.MaxThroughput
                Case "HybridMode"
                    NewMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.HybridMode
                Case "DenseReader_M4"
                    NewMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.DenseReader_M4
                Case "DenseReader_M8"
                    NewMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.DenseReader_M8
                Case "MaxMiller"
                    NewMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.MaxMiller
                Case "AutoSet"
                    NewMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.AutoSet
                ' The configuration string "AutoSet_DenseReader" selects the AutoSet_Statid
                ' identifier.
                Case "AutoSet_DenseReader"
                    NewMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.AutoSet_Statid
                Case "AutoSet_Static_Fast"
                    NewMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.AutoSet_Static_Fast
                Case "AutoSet_Static_DRM"
                    NewMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.AutoSet_Static_DRM
                Case Else
                    NewMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.AutoSet
            End Select

            Select Case App.Configuration.RFID_SearchMode
                Case "Reader_Selected"
                    NewMode.SearchMode = LLRPControl.RFIDMode.RFIDSearchMode.Reader_Selected
                Case "Single_Target"
                    NewMode.SearchMode = LLRPControl.RFIDMode.RFIDSearchMode.Single_Target
                Case "Dual_Target"
                    NewMode.SearchMode = LLRPControl.RFIDMode.RFIDSearchMode.Dual_Target
                Case "Single_Target_With_Suppression"
                    NewMode.SearchMode = LLRPControl.RFIDMode.RFIDSearchMode.Single_Target_With_Suppression
                Case Else
                    NewMode.SearchMode = LLRPControl.RFIDMode.RFIDSearchMode.Single_Target
            End Select

            Select Case App.Configuration.RFID_Session
                Case "Session0"
                    NewMode.Session = LLRPControl.RFIDMode.RFIDSession.Session0
                Case "Session1"
                    NewMode.Session = LLRPControl.RFIDMode.RFIDSession.Session1
                Case "Session2"
                    NewMode.Session = LLRPControl.RFIDMode.RFIDSession.Session2
                Case "Session3"
                    NewMode.Session = LLRPControl.RFIDMode.RFIDSession.Session3
                Case Else
                    NewMode.Session = LLRPControl.RFIDMode.RFIDSession.Session1
            End Select

            'Set all the parameters for the reader
            mRFIDCtrl.SetRFIDConfig(NewMode.ReaderMode, NewMode.Session, NewMode.SearchMode)

            ' These handlers must be removed before the controller is discarded, which both
            ' Options_MenuOpened and CloseRFIDController do first.
            AddHandler mRFIDCtrl.ConnectionStatusChanged, AddressOf LLRPControl_ConnectionStatusChanged
            AddHandler mRFIDCtrl.StatusChange, AddressOf llrpCtrl_StatusChange
            AddHandler mRFIDCtrl.TagsObserved, AddressOf llrpCtrl_TagsObserved

            'Start LLRP
            mRFIDCtrl.Start()
            ' lblCoreStatus.Text reads "Core: ONLINE" only if the label's Tag format string
            ' produces exactly that text when given "ONLINE". Changing that format string silently
            ' stops this check from ever enabling reading.
            If mCoreIsAuthenticated And mRFIDCtrl.IsConnected = True And lblCoreStatus.Text = "Core: ONLINE" Then
                mRFIDCtrl.EnableRead(LLRPControl.CtrlEventId.EnableRead)
            End If

            'The reader connects on its own thread, so start the timer that catches a failed startup.
            mReaderCanError = True
            tmrReaderStartupExpire.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Detaches the handlers first so that late events from the old controller cannot reach the
    ''' form. It allows 2000 ms for a clean shutdown, sleeps 2.5 seconds on the UI thread, and
    ''' forces Shutdown if the controller still runs. mRFIDCtrl ends as Nothing in every path
    ''' without an exception.
    ''' </summary>
    Private Sub CloseRFIDController()
        Try
            If Not mRFIDCtrl Is Nothing Then
                RemoveHandler mRFIDCtrl.ConnectionStatusChanged, AddressOf LLRPControl_ConnectionStatusChanged
                RemoveHandler mRFIDCtrl.StatusChange, AddressOf llrpCtrl_StatusChange
                RemoveHandler mRFIDCtrl.TagsObserved, AddressOf llrpCtrl_TagsObserved

                mRFIDCtrl.ShutdownWithWait(2000)
                System.Threading.Thread.Sleep(2500)
                If mRFIDCtrl.IsRunning Then
                    If RFIDCtrlState = LLRPControl.CtrlState.Running Then SetRedDotFlashing(False)
                    mRFIDCtrl.Shutdown()
                End If
            End If
            mRFIDCtrl = Nothing
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "CloseRFIDController - ", ex.Message & vbCrLf & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread through BeginInvoke. On connect, it rebuilds a controller marked for
    ''' restart, clears the G400 alarm state, shows ONLINE, enables reading if Core is up and stops
    ''' the startup timer. On disconnect, it arms the pause and immediately rebuilds the controller
    ''' to try again.
    ''' </summary>
    Private Sub LLRPControl_ConnectionStatusChanged(connected As Boolean)
        Try
            If InvokeRequired Then
                BeginInvoke(New LLRPControl.ConnectionStatusChangedDelegate(AddressOf LLRPControl_ConnectionStatusChanged), connected)
            Else
                mRFIDCtrl_isConnected = connected

                AppLogger.LogMsg(LogLevel.Debug, "LLRPControl_ConnectionStatusChanged - mRFIDCtrl_isConnected = ", mRFIDCtrl_isConnected.ToString())

                'If connected to RFID
                If connected Then
                    ' The restart replaces mRFIDCtrl, so the code after this block works on the
                    ' new controller. That controller raises its own connection events when it
                    ' comes up.
                    If mReaderNeedsRestart = True Then
                        'Restart the reader so the antenna power settings are applied again
                        CloseRFIDController()
                        ConfigRFIDController()

                        mReaderNeedsRestart = False
                    End If

                    ' Lights, audio and the activate button are reset on reconnect only when the
                    ' station is not paused. A paused station keeps its red light until sign-off.
                    If mG400_IOCtrl IsNot Nothing AndAlso mG400_IOCtrl.IsRunning AndAlso Not mSystemPaused Then
                        'Set the audio state
                        If App.Configuration.UseAudio Then
                            mG400_IOCtrl.SetAudibleState(False)
                            tmrAudioBeepInterval.Enabled = False
                        End If

                        'Set the stack lights
                        mG400_IOCtrl.SetSLAmber(False)
                        mG400_IOCtrl.SetSLRed(False)
                        mG400_IOCtrl.SetSLGreen(False)

                        btnActivateFunc.Enabled = False
                    End If

                    lblReaderStatus.Text = String.Format(lblReaderStatus.Tag.ToString(), "ONLINE")
                    lblReaderStatus.BackColor = Color.LimeGreen
                    lblReaderStatus.ForeColor = Color.Black

                    If mCoreIsAuthenticated And mRFIDCtrl.IsConnected = True And lblCoreStatus.Text = "Core: ONLINE" Then
                        mRFIDCtrl.EnableRead(LLRPControl.CtrlEventId.EnableRead)
                    End If
                    'Set the proper screen color
                    If lblRdrState.Text.Contains("Scanning") Then  'Light flashing between green and blue
                        If mCoreClient IsNot Nothing And mRFIDCtrl.IsConnected Then
                            SetRedDotFlashing(True)
                        End If
                    End If

                    'Disable the timer that expires while waiting for a connection
                    tmrReaderStartupExpire.Enabled = False

                    ' The antenna settings are pushed on every connect. Values changed while the
                    ' reader was offline therefore take effect on the next connection.
                    UpdateAntennaConfig()

                    'This is used so we can catch a disconnect from the reader if it unexpectedly goes offline
                    ReaderConnectionStatusWasConnected = True

                    'Notify the Admin
                    Dim Message As String
                    Message = "Station " & App.Configuration.StationName & ", reader is now connected"
                    EventLog.WriteEntry(elog.Source, Message, EventLogEntryType.Information, 3)   'Group everything under the Syritec Application Log
                Else
                    lblReaderStatus.Text = String.Format(lblReaderStatus.Tag.ToString(), "NOT CONNECTED")
                    lblReaderStatus.BackColor = Color.Red
                    lblReaderStatus.ForeColor = Color.White
                    mReaderNeedsRestart = True

                    SetSTMToBypass("Reader Disconnect")
                    If ReaderConnectionStatusWasConnected Then
                        tmrReaderStartupExpire.Enabled = True
                        ReaderConnectionStatusWasConnected = False
                        AppLogger.LogMsg(LogLevel.Debug, "LLRPControl_ConnectionStatusChanged - ReaderConnectionStatusWasConnected = ", ReaderConnectionStatusWasConnected.ToString)
                    End If

                    Dim Message As String
                    Message = "Station " & App.Configuration.StationName & ", reader was connected"
                    EventLog.WriteEntry(elog.Source, Message, EventLogEntryType.Information, 4)   'Group everything under the Syritec Application Log
                    ' Rebuilding at once starts a new connection attempt. ConfigRFIDController
                    ' re-arms tmrReaderStartupExpire, so a reader that stays down is reported when
                    ' that timer fires.
                    CloseRFIDController()
                    ConfigRFIDController()
                End If
            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "LLRP STARTUP ERROR - LLRPControl_ConnectionStatusChanged - ", ex.Message & vbCrLf & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Records every state change on the UI thread. While the reader is disconnected, it kills
    ''' title-less "Text Input" processes. It opens the Core client the first time a connected
    ''' reader reports Idle and no client exists.
    ''' </summary>
    Private Sub llrpCtrl_StatusChange(sender As LLRPControl, state As LLRPControl.CtrlState)
        Try
            If InvokeRequired Then
                BeginInvoke(New LLRPControl.StatusChangeDelegate(AddressOf llrpCtrl_StatusChange), sender, state)
            Else
                Dim tempReaderConnectStatus As Boolean = mRFIDCtrl.IsConnected

                RFIDCtrlState = state

                If tempReaderConnectStatus Then
                    Select Case RFIDCtrlState
                        Case LLRPControl.CtrlState.Idle
                    End Select
                Else
                    'If the reader is disconnected, ensure the reader processes are ended
                    Dim readerProcesses() As Process = Process.GetProcessesByName("Text Input")
                    For Each p As Process In readerProcesses
                        If p.MainWindowTitle = "" Then
                            p.Kill()
                        End If
                    Next
                End If

                'Open the Core client once the reader is connected and idle
                If tempReaderConnectStatus AndAlso RFIDCtrlState = LLRPControl.CtrlState.Idle AndAlso mCoreClient Is Nothing Then
                    ' The Core client is authenticated with the activation key reported by the
                    ' reader controller. Core sessions therefore cannot start before a connected
                    ' reader reaches Idle.
                    OpenCoreClient(mRFIDCtrl.ActivationKey)
                End If

                'Set this in case we skipped the connection status changed event some how and we missed the BeginInvoke.
                mRFIDCtrl_isConnected = True
            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "LLRP STARTUP ERROR - llrpCtrl_StatusChange - ", ex.Message & vbCrLf & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the reader's antenna list, then sets antennas 1 to 4 in turn, each with its own
    ''' enabled flag, transmit power and receive sensitivity from configuration.
    ''' </summary>
    Private Sub UpdateAntennaConfig()
        If Not mRFIDCtrl Is Nothing Then
            mRFIDCtrl.ClearAntennaConfiguration()
            'Set the antenna configuration - note the args are independently set for each antenna.
            mRFIDCtrl.SetAntennaConfiguration(1, App.Configuration.Ant1Enabled, App.Configuration.Ant1TxPower_dBm, App.Configuration.Ant1RxSens_dBm)
            mRFIDCtrl.SetAntennaConfiguration(2, App.Configuration.Ant2Enabled, App.Configuration.Ant2TxPower_dBm, App.Configuration.Ant2RxSens_dBm)
            mRFIDCtrl.SetAntennaConfiguration(3, App.Configuration.Ant3Enabled, App.Configuration.Ant3TxPower_dBm, App.Configuration.Ant3RxSens_dBm)
            mRFIDCtrl.SetAntennaConfiguration(4, App.Configuration.Ant4Enabled, App.Configuration.Ant4TxPower_dBm, App.Configuration.Ant4RxSens_dBm)
        End If
    End Sub

    ''' <summary>
    ''' Handles one batch of reads. It marshals to the UI thread and skips the batch unless Core is
    ''' authenticated. Each newly tracked asset tag is logged with Core for the current run, then
    ''' matched against the remaining-items grid to set the lights, the counts and the loading-point
    ''' check. StepLogger records the last stage reached so the Catch can name it.
    ''' </summary>
    Private Sub llrpCtrl_TagsObserved(sender As Object, tags As ArrayList)
        Dim StepLogger As Integer = 0
        Dim lastTagSeen As String = "x.x.x.x"

        ' These checks run before the marshal, on the reader's thread, and run again when the call
        ' is re-entered on the UI thread.
        If mOptionsOpen Then Exit Sub
        If mSystemPaused Then Exit Sub

        Try
            'The GUI is updated with the found tags on the MAIN thread.
            If InvokeRequired Then
                BeginInvoke(New LLRPControl.TagObservedDelegate(AddressOf llrpCtrl_TagsObserved), sender, tags)
            Else
                Dim shippingTag As Tag128Shipping = Nothing     'Used to send to server
                If tags.Count > 0 And mCoreIsAuthenticated Then
                    '---------------------------------------------------------------------------------------------------'
                    ' Loop through all tags observed and add them to the tag manager
                    '
                    For Each ta As LLRPControl.TagActivity In tags
                        StepLogger = 0
                        Dim CurrentAntennaUserId As String = ""
                        ' Antenna numbers 1 to 4 map to their configured user IDs. Any other
                        ' number gets the same text that OnLoad treats as uncalibrated.
                        Select Case ta.Antenna
                            Case 1
                                CurrentAntennaUserId = mAntennaUserIds("1")
                            Case 2
                                CurrentAntennaUserId = mAntennaUserIds("2")
                            Case 3
                                CurrentAntennaUserId = mAntennaUserIds("3")
                            Case 4
                                CurrentAntennaUserId = mAntennaUserIds("4")
                            Case Else
                                CurrentAntennaUserId = "Left Left Phone Cord Faces the Wall"
                        End Select

                        Dim tagStatus As TagManager.TagStatus = mTagMgr.AddTag(ta.EPCTag.GetHexStringFull, CurrentAntennaUserId)
                        StepLogger = 1
                        ' Any other status means the tag manager already tracks this EPC, so a
                        ' repeated read of a tag still on the belt is not logged again.
                        If tagStatus = TagManager.TagStatus.NowTracked Then
                            'Convert tag to a shipping tag
                            shippingTag = Tag128Shipping.TryConvertTagHexToTag128Shipping(ta.EPCTag.GetHexStringFull)
                            StepLogger = 2

                            Dim isAssetTag As Boolean = False
                            Dim loadingPoint As String = ""

                            ' Only tags whose TagType is "V" count as asset tags. Every other
                            ' type, including "U", is converted and then ignored.
                            If shippingTag.TagType <> "U" Then
                                If shippingTag.TagType = "V" Then
                                    'Asset tag
                                    lastTagSeen = CStr(shippingTag.SeqId)
                                    isAssetTag = True
                                End If
                                StepLogger = 3
                            End If

                            'Only save info that is new to display
                            If isAssetTag Then
                                Dim obsResponse As ScanObservationResponseP2 = Nothing
                                Dim scanObservation As New Observation(Now, shippingTag.GetHexStringFull(), App.Configuration.StationName,
                                                                       ta.Antenna, Observation.ObservationType.Asset, CurrentAntennaUserId, 0, ta.RSSI.ToString)

                                AppLogger.LogMsg(LogLevel.Debug, "ASSET = ", shippingTag.GetHexStringFull(), shippingTag.TagType, shippingTag.SeqId)

                                StepLogger = 4

                                'Ensures system is ready to start a new run
                                If mRunNum = "" Then
                                    'Add the tag to the display
                                    dgvRunItems.Rows.Insert(0, New Object() {shippingTag.SeqId, shippingTag.TagType})
                                    dgvScrollBar.Maximum = dgvRunItems.RowCount + 3
                                    SetSTMToBypass("You Must Start a New Run")
                                Else
                                    Dim allRowsTagged As Boolean = True
                                    For Each row As DataGridViewRow In dgvRunItems.Rows
                                        ' Rows tagged "Tags" are red-dot extras. A row with no tag
                                        ' counts as an expected item, so a single such row makes
                                        ' allRowsTagged False.
                                        If row.Tag <> "Tags" Then
                                            allRowsTagged = False
                                            Exit For
                                        End If
                                    Next

                                    'Ensures that the first tag scanned will always be put into the system
                                    If dgvRunItems.Rows.Count = 0 Or allRowsTagged Then
                                        'Log scan observation with core, if false - exit
                                        If Not mCoreClient.LogScanObservationShipping(scanObservation, mRunNum, If(App.Configuration.RedDotMode, "Y"c, "N"c), "X"c, obsResponse) Then
                                            SetSTMToBypass("You Have Tried To Add Too Many Tags.")
                                            Exit Sub
                                        End If
                                    End If

                                    'Show the items that are left for this run
                                    If obsResponse IsNot Nothing AndAlso obsResponse.ObsWhatsLeft IsNot Nothing AndAlso obsResponse.ObsWhatsLeft.Count <> 0 Then
                                        ' Each remaining item becomes a row of label, material,
                                        ' run number and loading point, with no row tag and an
                                        ' Empty background. The rows are then sorted by stop or
                                        ' drop number.
                                        For Each itemLeft As WhatsLeft In obsResponse.ObsWhatsLeft
                                            dgvRunItems.Rows.Insert(0, New Object() {itemLeft.LabelNum, itemLeft.MaterialNum, mRunNum, itemLeft.LoadingPoint})
                                        Next

                                        dgvRunItems.Sort(StopDropNum, System.ComponentModel.ListSortDirection.Ascending)
                                        dgvScrollBar.Maximum = dgvRunItems.RowCount + 3

                                        lblCount.Text = "Total Tags: " & dgvRunItems.Rows.Count & " Tags"
                                    End If

                                    ' The second call records the actual scan, using the
                                    ' null-character code, and replaces obsResponse with Core's
                                    ' reply to it.
                                    If mCoreClient.LogScanObservationShipping(scanObservation, mRunNum, If(App.Configuration.RedDotMode, "Y"c, "N"c), ControlChars.NullChar, obsResponse) Then
                                        If obsResponse IsNot Nothing Then
                                            StepLogger = 5

                                            lblLastTagInfo.Text = CStr(obsResponse.CurrentTime)

                                            If obsResponse.ObsWhatsLeft IsNot Nothing AndAlso Not App.Configuration.RedDotMode Then
                                                Dim rowIndex As Integer = 0
                                                Dim foundRow As Boolean = False
                                                For Each r As DataGridViewRow In dgvRunItems.Rows
                                                    ' The match is made on the SeqId text against the
                                                    ' first cell, and red-dot extras are skipped.
                                                    ' rowIndex counts in step with the loop, so
                                                    ' Rows(rowIndex) is the matched row r.
                                                    If shippingTag.SeqId.ToString() = r.Cells(0).Value And r.Tag <> "Tags" Then
                                                        foundRow = True
                                                        loadingPoint = CStr(dgvRunItems.Rows(rowIndex).Cells(3).Value)
                                                        r.DefaultCellStyle.BackColor = Color.LightGreen
                                                        r.Tag = "Scanned"
                                                        dgvRunItems.Rows(rowIndex).Cells(4).Value = obsResponse.CurrentTime

                                                        ' Sorting by timestamp, newest first, moves the row
                                                        ' just scanned to the top, where it is selected.
                                                        dgvRunItems.Sort(Timestamp, System.ComponentModel.ListSortDirection.Descending)
                                                        dgvRunItems.Rows(0).Selected = True

                                                        Exit For
                                                    End If
                                                    rowIndex += 1
                                                Next

                                                If foundRow Then
                                                    'Add pause between green and red
                                                    System.Threading.Thread.Sleep(100)

                                                    'Count the scanned rows and the rows that are not unexpected
                                                    Dim scannedCount As Integer = 0
                                                    Dim expectedCount As Integer = 0
                                                    ' For example, 10 expected rows, 3 of them scanned,
                                                    ' plus 1 red-dot extra give "3 / 10 Tags", because
                                                    ' extras count in neither total.
                                                    For Each r As DataGridViewRow In dgvRunItems.Rows
                                                        If r.Tag = "Scanned" Then
                                                            scannedCount = scannedCount + 1
                                                        End If

                                                        If r.Tag <> "Tags" Then
                                                            expectedCount = expectedCount + 1
                                                        End If
                                                    Next

                                                    lblCount.Text = scannedCount & " / " & expectedCount & " Tags"
                                                    Me.dgvRunItems.CurrentCell = Me.dgvRunItems.Rows(0).Cells(0)
                                                End If

                                                StepLogger = 6
                                                'A different loading point than the last scanned item
                                                If foundRow And loadingPoint <> "" And mLastLoadingPoint <> "" AndAlso (loadingPoint <> mLastLoadingPoint And Not App.Configuration.RedDotMode) Then
                                                    Dim previousLoadingPoint As String = mLastLoadingPoint
                                                    ' Amber flashing and audio start here, and
                                                    ' tmrStackLightReset ends both when it fires.
                                                    If mG400_IOCtrl IsNot Nothing AndAlso mG400_IOCtrl.IsRunning Then
                                                        mG400_IOCtrl.SetSLAmber(False)
                                                        mG400_IOCtrl.SetSLRed(False)
                                                        mG400_IOCtrl.SetSLGreen(False)
                                                        'set the audible yellow state on
                                                        mG400_IOCtrl.SetAudibleState(True)
                                                        'Set timers for audible state and light flash
                                                        tmrStackLightReset.Enabled = True
                                                        tmrYellowLightFlash.Enabled = True
                                                    End If

                                                    'Set up for next read
                                                    mLastLoadingPoint = loadingPoint
                                                    BigMessageBox.Show("Run Number: " & previousLoadingPoint &
                                                                       (" has already been scanned." & vbCrLf &
                                                                       " This is not possible during normal operation." &
                                                                       vbCrLf & vbCrLf &
                                                                       "Part or Tag Num ") & loadingPoint & (" must be moved " &
                                                                       "to the holding area, and handled according to procedure"),
                                                                       "Handle Anomalous Part/Tag",
                                                                       MessageBoxButtons.OK,
                                                                       MessageBoxIcon.Information,
                                                                       MessageBoxDefaultButton.Button1,
                                                                       CType(0, MessageBoxOptions))
                                                    ' Exit Sub also drops every remaining tag in this
                                                    ' batch. The tag manager has already tracked them,
                                                    ' so they are not logged again until they are read
                                                    ' anew after it releases them.
                                                    Exit Sub
                                                End If

                                                mLastLoadingPoint = loadingPoint

                                                ' The green light comes on for a matched item, and
                                                ' tmrStackLightReset turns it off again.
                                                If foundRow Then
                                                    'Green light for an expected item
                                                    If mG400_IOCtrl IsNot Nothing AndAlso mG400_IOCtrl.IsRunning Then
                                                        mG400_IOCtrl.SetSLAmber(False)
                                                        mG400_IOCtrl.SetSLRed(False)
                                                        mG400_IOCtrl.SetSLGreen(True)  'Green light
                                                        tmrStackLightReset.Enabled = True
                                                    End If
                                                ElseIf Not foundRow Then
                                                    'The tag is not part of this run
                                                    Dim bypassMessage As String = "Tag " & shippingTag.SeqId.ToString() & " is not part of this run."
                                                    If obsResponse.SKU IsNot Nothing AndAlso obsResponse.SKU <> "" Then
                                                        bypassMessage = bypassMessage & " SKU: " & obsResponse.SKU & "."
                                                    End If
                                                    If obsResponse.DropNum IsNot Nothing AndAlso obsResponse.DropNum <> "" Then
                                                        bypassMessage = bypassMessage & " Drop: " & obsResponse.DropNum & "."
                                                    End If
                                                    If obsResponse.TruckNum IsNot Nothing AndAlso obsResponse.TruckNum <> "" Then
                                                        bypassMessage = bypassMessage & " Truck: " & obsResponse.TruckNum & "."
                                                    End If
                                                    SetSTMToBypass(bypassMessage)
                                                    Exit Sub
                                                End If

                                            ElseIf obsResponse.SKU <> "" And App.Configuration.RedDotMode Then
                                                'Green light in Red Dot mode
                                                If mG400_IOCtrl IsNot Nothing AndAlso mG400_IOCtrl.IsRunning Then
                                                    mG400_IOCtrl.SetSLAmber(False)
                                                    mG400_IOCtrl.SetSLRed(False)
                                                    mG400_IOCtrl.SetSLGreen(True)
                                                    tmrStackLightReset.Enabled = True
                                                End If

                                                'Check if the tag is already in the list
                                                Dim alreadyListed As Boolean = False
                                                For Each r As DataGridViewRow In dgvRunItems.Rows
                                                    If shippingTag.SeqId.ToString() = r.Cells(0).Value And r.Tag = "Tags" Then
                                                        alreadyListed = True
                                                        Exit For
                                                    End If
                                                Next

                                                If Not alreadyListed Then
                                                    dgvRunItems.Rows.Insert(0, New Object() {shippingTag.SeqId, obsResponse.SKU, obsResponse.TruckNum,
                                                                            obsResponse.DropNum, obsResponse.CurrentTime.ToLongTimeString()})
                                                    dgvRunItems.Rows(0).DefaultCellStyle.BackColor = Color.Red
                                                    dgvRunItems.Rows(0).Tag = "Tags"
                                                    System.Threading.Thread.Sleep(100)
                                                    Me.dgvRunItems.CurrentCell = Me.dgvRunItems.Rows(0).Cells(0)
                                                End If
                                            Else
                                                SetSTMToBypass("Unexpected Tag Scanned")
                                            End If
                                        Else
                                            SetSTMToBypass("No Response From Core")
                                        End If
                                    Else
                                        SetSTMToBypass("No Unique Tags Remain For Selected PU")
                                    End If
                                End If
                            End If
                        End If
                    Next

                End If
            End If

        Catch ex As Exception
            Dim namedAdditionalExInfo As String = ""
            Dim paramValue As String = "x.x.x.x"
            Dim paramName As String = "x.x.x.x"

            If tags(0) IsNot Nothing AndAlso tags(0).Tag IsNot Nothing Then
                paramValue = CStr(tags(0).Tag.TagStr)
                If paramName IsNot Nothing Then
                    paramName = lastTagSeen
                End If
            End If

            ' StepLogger holds the last stage passed for the current tag, so the text names where
            ' the failure happened. It is reset to 0 for each tag.
            Select Case StepLogger
                Case 0
                    namedAdditionalExInfo = "CRITICAL ERROR:  REBOOT REQUIRED at StepLoggerQMtMPhnR = 000 TAG REJECTED BY SYSTEM"
                Case 1
                    namedAdditionalExInfo = "CRITICAL ERROR:  REBOOT REQUIRED at StepLoggerQMtMPhnR = 001 Failed to add tag TagManger"
                Case 2
                    namedAdditionalExInfo = "CRITICAL ERROR:  REBOOT REQUIRED at StepLoggerQMtMPhnR = 002 Failed to convert TagReadableID to Tag96 TagManger"
                Case 3
                    namedAdditionalExInfo = "CRITICAL ERROR:  REBOOT REQUIRED at StepLoggerQMtMPhnR = 003 Failed to convert get seq id  TagManger"
                Case 4
                    namedAdditionalExInfo = "CRITICAL ERROR:  REBOOT REQUIRED at StepLoggerQMtMPhnR = 004 Failed to add tag to display"
                Case 5
                    namedAdditionalExInfo = "CRITICAL ERROR:  REBOOT REQUIRED at StepLoggerQMtMPhnR = 005 Failed to add tag to core db"
                Case 6
                    namedAdditionalExInfo = "CRITICAL ERROR:  REBOOT REQUIRED at StepLoggerQMtMPhnR = 006 Failed to update tag in display"
            End Select

            'Put the station into pause/bypass mode
            SetSTMToBypass(namedAdditionalExInfo)

            AppLogger.LogMsg(LogLevel.Error, "ConnectLLRPController - ", ex, namedAdditionalExInfo, paramValue, paramName)

        End Try
    End Sub

#Region "Core Client"

    ''' <summary>
    ''' Replaces any existing client: the old one is shut down and given 500 ms before it is
    ''' dropped. The new client is created with the configured endpoint and the given activation
    ''' key, and both handlers are wired before Start so that no early event is missed.
    ''' </summary>
    Private Sub OpenCoreClient(ByVal activationKey As String)
        Try
            If mCoreClient IsNot Nothing Then
                mCoreClient.Shutdown()
                System.Threading.Thread.Sleep(500)
                mCoreClient = Nothing
            End If

            mCoreClient = New CoreClientControl(App.Configuration.CoreEndPointName, activationKey)

            AddHandler mCoreClient.ConnectionStatusChanged, AddressOf Me.CoreClient_ConnectionStatusChanged
            AddHandler mCoreClient.AuthenticationChanged, AddressOf Me.CoreClient_AuthenticationChanged
            mCoreClient.Start()
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "OpenCoreClient - ", ex.Message & vbCrLf & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Detaches the handlers before stopping the client, so its shutdown raises nothing on the
    ''' form. It allows 2000 ms and sleeps 2.5 seconds on the UI thread before a final Shutdown,
    ''' then shows NOT CONNECTED whether or not a client existed.
    ''' </summary>
    Private Sub ShutdownCoreClient()
        Try
            If mCoreClient IsNot Nothing Then
                RemoveHandler mCoreClient.ConnectionStatusChanged, AddressOf Me.CoreClient_ConnectionStatusChanged
                RemoveHandler mCoreClient.AuthenticationChanged, AddressOf Me.CoreClient_AuthenticationChanged

                mCoreClient.ShutdownWithWait(2000)

                'Give the client thread time to end
                System.Threading.Thread.Sleep(2500)
                mCoreClient.Shutdown()
            End If

            'Release the client to allow garbage collection
            mCoreClient = Nothing
            If RFIDCtrlState = LLRPControl.CtrlState.Running Then SetRedDotFlashing(False)

            lblCoreStatus.Text = String.Format(lblCoreStatus.Tag.ToString(), "NOT CONNECTED")
            lblCoreStatus.BackColor = Color.Red
            lblCoreStatus.ForeColor = Color.White
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "Module shutdownManageCoreClient - ", ex.Message & vbCrLf & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. A missing response is treated as an ACTIVATION_DENIED error, so
    ''' mCoreIsAuthenticated ends up False. On success, the label shows the exact ONLINE text that
    ''' the reader code checks, and reading is enabled. On failure, the pause is armed.
    ''' </summary>
    Private Sub CoreClient_AuthenticationChanged(sender As Object, response As CoreAuthResponse)
        Try
            If InvokeRequired Then
                BeginInvoke(New CoreClientControl.AuthenticationChangedDelegate(AddressOf CoreClient_AuthenticationChanged), sender, response)
            Else
                If response Is Nothing Then response = New CoreAuthResponse(ErrorCode.ACTIVATION_DENIED, "System Failure, Core did not respond, contact administrator")

                AppLogger.LogMsg(LogLevel.Debug, "CoreClient_AuthenticationChanged - ", response.ErrMsg.ToString)

                ' mCoreIsConnected comes from CoreClient_ConnectionStatusChanged. It only changes
                ' the logged error text and does not decide authentication, which depends solely
                ' on response.IsError.
                If Not mCoreIsConnected Then
                    response.ErrMsg &= "System not connected"
                End If

                mCoreIsAuthenticated = Not response.IsError

                'Successfully logged in
                If mCoreIsAuthenticated Then
                    lblCoreStatus.Text = String.Format(lblCoreStatus.Tag.ToString(), "ONLINE")
                    lblCoreStatus.BackColor = Color.LimeGreen
                    lblCoreStatus.ForeColor = Color.Black

                    ' A successful login clears the alarm state only when the station is not
                    ' paused, so a pending pause keeps its red light and its enabled button.
                    If Not mG400_IOCtrl Is Nothing AndAlso mG400_IOCtrl.IsRunning AndAlso Not mSystemPaused Then
                        If App.Configuration.UseAudio Then
                            'Set the audio state - shutdown audio - shutdown audio beep interval timer
                            mG400_IOCtrl.SetAudibleState(False)
                            tmrAudioBeepInterval.Enabled = False
                        End If

                        'Turn off the stack lights
                        mG400_IOCtrl.SetSLGreen(False)
                        mG400_IOCtrl.SetSLAmber(False)
                        mG400_IOCtrl.SetSLRed(False)

                        btnActivateFunc.Enabled = False
                    End If
                    If Not mRFIDCtrl Is Nothing Then
                        mRFIDCtrl.EnableRead(LLRPControl.CtrlEventId.EnableRead)

                        If lblRdrState.Text.Contains("Scanning") Then   'Light flashing between green and blue
                            If mCoreClient IsNot Nothing And mRFIDCtrl.IsConnected Then
                                SetRedDotFlashing(True)
                            End If
                        End If
                    End If

                    'Notify the Admin
                    Dim Message As String
                    Message = "Station " & App.Configuration.StationName & ", reader is now connected"
                    EventLog.WriteEntry(elog.Source, Message, EventLogEntryType.Information, 1)   'Group everything under the Syritec Application Log
                Else
                    lblCoreStatus.Text = String.Format(lblCoreStatus.Tag.ToString(), "NOT CONNECTED")
                    lblCoreStatus.BackColor = Color.Red
                    lblCoreStatus.ForeColor = Color.White
                    SetSTMToBypass("Core Shut Down")

                    Dim Message As String
                    Message = "Station " & App.Configuration.StationName & ", reader was connected"
                    EventLog.WriteEntry(elog.Source, Message, EventLogEntryType.Information, 2)   'Group everything under the Syritec Application Log
                End If
            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "CoreClient_AuthenticationChanged - ", ex.Message & vbCrLf & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Records the Core connection state on the UI thread. In this form the flag is read only by
    ''' CoreClient_AuthenticationChanged.
    ''' </summary>
    Private Sub CoreClient_ConnectionStatusChanged(sender As Object, connected As Boolean)
        Try
            If InvokeRequired Then
                BeginInvoke(New CoreClientControl.ConnectionStatusChangedDelegate(AddressOf CoreClient_ConnectionStatusChanged), sender, connected)
            Else
                AppLogger.LogMsg(LogLevel.Debug, "ConnectionStatusChanged - ", connected.ToString())
                mCoreIsConnected = connected
            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "CoreClient_ConnectionStatusChanged - ", ex.Message & vbCrLf & ex.ToString)
        End Try
    End Sub
#End Region

#Region "G400 Mapping"

    ''' <summary>
    ''' Creates and starts the G400 link only when UserG400 is set. Any exception leaves
    ''' mG400_IOCtrl as Nothing, so the station runs on without lights, audio or conveyer control.
    ''' The 250 ms sleep follows the start attempt, on the UI thread.
    ''' </summary>
    Private Sub ConfigAndStartG400_IO()
        'Initialize and start the G400 IO thread
        Try
            If App.Configuration.UserG400 = True Then
                AppLogger.LogMsgUncond(LogLevel.Debug, "ConfigAndStartG400_IO - Starting G400 One - NOT Lenovo", App.Configuration.G400IPAddress, App.Configuration.G400IPPort)
                mG400_IOCtrl = New G400_IO(App.Configuration.G400IPAddress, App.Configuration.G400IPPort)
            Else
                mG400_IOCtrl = Nothing
            End If

            If mG400_IOCtrl IsNot Nothing Then
                mG400_IOCtrl.Start()
            End If

            System.Threading.Thread.Sleep(250)
        Catch ex As Exception
            AppLogger.LogMsgUncond(LogLevel.Debug, "ConfigAndStartG400_IO - LOC G400-01-06 is not enabled/connected, continue without stoping or throwing error")
            mG400_IOCtrl = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' The audio, beep timer and LEDs are cleared before the link is shut down. Both steps run only
    ''' while the link is running, so an instance that is not running stays assigned and is replaced
    ''' by the next ConfigAndStartG400_IO.
    ''' </summary>
    Private Sub shutdownG400_IO()
        If mG400_IOCtrl IsNot Nothing AndAlso mG400_IOCtrl.IsRunning Then
            mG400_IOCtrl.SetAudibleState(False)
            tmrAudioBeepInterval.Enabled = False
            mG400_IOCtrl.LED_Off()
        End If

        If mG400_IOCtrl IsNot Nothing AndAlso mG400_IOCtrl.IsRunning Then
            mG400_IOCtrl.Shutdown()
            System.Threading.Thread.Sleep(300)
            mG400_IOCtrl = Nothing
        End If
    End Sub

    Private Sub G400AudioAlarm_Tick(sender As Object, e As EventArgs) Handles tmrAudioAlarm.Tick
        ' With a non-zero G400BeepTmr the alarm is one-shot: the audio, the beep timer and this
        ' timer all stop. With 0 the tick does nothing, so the alarm keeps sounding until some
        ' other path silences it.
        If Not App.Configuration.G400BeepTmr = 0 Then
            mG400_IOCtrl.SetAudibleState(False)
            tmrAudioBeepInterval.Enabled = False

            tmrAudioAlarm.Enabled = False
        End If
        If App.Configuration.G400AudioType = "BEEP" And Not App.Configuration.G400BeepTmr = 0 Then
            tmrAudioBeepInterval.Enabled = False
            ' Resetting the toggle means the next beep sequence starts with an off phase on its
            ' first tick.
            mBeepToggle = False
        End If
    End Sub

    'The beep interval is active if the audio is set to Beep
    Private Sub G400AudioBeepInterval_Tick(sender As Object, e As EventArgs) Handles tmrAudioBeepInterval.Tick
        ' Each tick inverts the audio: off when mBeepToggle is False, then on. This pulsing
        ' continues until G400AudioAlarm_Tick, a sign-off or a reconnect disables the timer.
        If Not mBeepToggle Then
            mG400_IOCtrl.SetAudibleState(False)
            mBeepToggle = True
        Else
            mG400_IOCtrl.SetAudibleState(True)
            mBeepToggle = False
        End If

        tmrAudioBeepInterval.Enabled = True
    End Sub

#End Region

End Class
