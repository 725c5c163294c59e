Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Pumps the UI thread while a test waits for the station.</summary>
Friend Module Ui
    Function WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 10) As Boolean
        Dim until As Date = Date.Now.AddSeconds(seconds)
        While Date.Now < until
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(10)
        End While
        Return condition()
    End Function

    Sub Pump(seconds As Double)
        WaitFor(Function() False, seconds)
    End Sub
End Module

''' <summary>
''' Answers the dialogs the station opens, from a timer that ticks inside their modal loops: the
''' sign-off with SignOffId (Nothing cancels), the password dialog with Password (Nothing cancels),
''' the options with OnOptions, and message boxes with MessageAnswer, keeping their texts.
''' </summary>
Friend Class DialogAnswerer
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public SignOffId As String
    Public Password As String
    Public OnOptions As Action(Of FrmOptions) = Sub(f) f.btnCancel.PerformClick()
    Public MessageAnswer As DialogResult = DialogResult.OK
    Private ReadOnly mTimer As New Windows.Forms.Timer With {.Interval = 50}
    Private ReadOnly mSeen As New HashSet(Of Form)

    Public Sub New()
        AddHandler mTimer.Tick, AddressOf Answer
        mTimer.Start()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal OrElse Not mSeen.Add(f) Then Continue For
            If TypeOf f Is FrmSignOff Then
                Dim signOff = CType(f, FrmSignOff)
                If SignOffId Is Nothing Then signOff.btnCancel.PerformClick() Else signOff.txtID.Text = SignOffId
                mSeen.Remove(f)
            ElseIf TypeOf f Is FrmEnterPassword Then
                Dim enter = CType(f, FrmEnterPassword)
                If Password Is Nothing Then
                    enter.btnCancel.PerformClick()
                Else
                    enter.txtPassword.Text = Password
                    enter.btnOK.PerformClick()
                End If
            ElseIf TypeOf f Is FrmOptions Then
                OnOptions(CType(f, FrmOptions))
                mSeen.Remove(f)
            Else
                Dim textField As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(If(textField Is Nothing, f.Text, CStr(textField.GetValue(f))))
                f.DialogResult = MessageAnswer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
    End Sub
End Class

''' <summary>A TCP listener on loopback that takes one peer at a time, as the reader or the I/O box.</summary>
Friend Class LoopbackPeer
    Implements IDisposable

    Private ReadOnly mListener As New TcpListener(IPAddress.Loopback, 0)
    Private mClient As TcpClient
    Private mWriter As StreamWriter
    Public ReadOnly Lines As New List(Of String)
    Private mGreeting As String

    Public Sub New()
        mListener.Start()
        mListener.BeginAcceptTcpClient(AddressOf Accepted, Nothing)
    End Sub

    ''' <summary>
    ''' The first line each peer gets, sent now to a peer already connected (the reader's activation key,
    ''' given once the window is up: under Mono, events raised while the window loads are not marshalled).
    ''' </summary>
    Public Sub Greet(line As String)
        SyncLock Lines
            mGreeting = line
            If mWriter IsNot Nothing AndAlso line IsNot Nothing Then mWriter.WriteLine(line)
        End SyncLock
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(mListener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public ReadOnly Property Address As String
        Get
            Return "127.0.0.1:" & Port
        End Get
    End Property

    Public ReadOnly Property Connections As Integer

    Private Sub Accepted(result As IAsyncResult)
        Try
            Dim client As TcpClient = mListener.EndAcceptTcpClient(result)
            SyncLock Lines
                mClient = client
                mWriter = New StreamWriter(client.GetStream()) With {.AutoFlush = True}
                _Connections += 1
                If mGreeting IsNot Nothing Then mWriter.WriteLine(mGreeting)
            End SyncLock
            mListener.BeginAcceptTcpClient(AddressOf Accepted, Nothing)
            Dim reader As New StreamReader(client.GetStream())
            Dim line As String = reader.ReadLine()
            While line IsNot Nothing
                SyncLock Lines
                    Lines.Add(line)
                End SyncLock
                line = reader.ReadLine()
            End While
        Catch ex As Exception
            ' Listener or peer closed.
        End Try
    End Sub

    Public Sub Send(line As String)
        mWriter.WriteLine(line)
    End Sub

    ''' <summary>Drops the connected peer; the listener keeps taking new ones.</summary>
    Public Sub Drop()
        mClient.Close()
    End Sub

    Public Function Received() As List(Of String)
        SyncLock Lines
            Return Lines.ToList()
        End SyncLock
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        mListener.Stop()
        If mClient IsNot Nothing Then mClient.Close()
    End Sub
End Class

''' <summary>
''' The station as an operator starts it, against a reader peer, an I/O box listener and a Core data
''' file of the test's. setup runs before the window opens. Closing it runs the program's own exit.
''' </summary>
Friend Class Station
    Implements IDisposable

    Public Const Key As String = "KEY-1"
    Public Const OperatorId As String = "1234"
    Public ReadOnly Reader As LoopbackPeer
    Public ReadOnly Box As New LoopbackPeer()
    Public ReadOnly Dialogs As New DialogAnswerer()
    Public ReadOnly CoreFile As String = Path.GetTempFileName()
    Public Form As FrmMain

    ''' <summary>A V tag's hex for a label number, by the shipping tag layout in README.md.</summary>
    Public Shared Function VTag(label As Integer) As String
        Return "56" & label.ToString("D30")
    End Function

    Public Sub New(Optional readerKey As String = Key, Optional setup As Action(Of FrmMain) = Nothing)
        Reader = New LoopbackPeer()
        File.WriteAllLines(CoreFile, {"station," & Key,
                                      "run,R1,1001,MAT-A,TRUCK-7,DROP-2,LP1",
                                      "run,R1,1002,MAT-B,TRUCK-7,DROP-2,LP1",
                                      "run,R2,2001,MAT-C,TRUCK-9,DROP-4,LP2"})
        Configure(Reader.Address, Box.Port, CoreFile)
        Dialogs.SignOffId = OperatorId
        Form = New FrmMain()
        If setup IsNot Nothing Then setup(Form)
        Form.Show()
        Reader.Greet(readerKey)
    End Sub

    ''' <summary>Puts every setting the station reads at a known value.</summary>
    Public Shared Sub Configure(readerAddress As String, boxPort As Integer, coreFile As String)
        With App.Configuration
            .StationName = "Dock 1" : .CoreEndPointName = coreFile : .COMPort = "COM99"
            .RescanResetTmr = 10 : .PauseSystemTimer = 1 : .PauseSystem = False : .MsgToggle = True
            .VerboseLoggingEnabled = False : .View_Font_Size = "Large" : .ConveyerType = "ALWAYS" : .RedDotMode = False
            .UserIDs = OperatorId & "/5678 Prod" : .InstalledResourceCode = RenleTro.Utility.Security.EncryptStringSHA256("secret")
            .Impinj_Reader_Address = readerAddress : .RFID_ReaderMode = "AutoSet" : .RFID_SearchMode = "Single_Target"
            .RFID_Session = "Session1" : .RFID_ScanTime_Sec = 2
            .Ant1Enabled = True : .Ant2Enabled = True : .Ant3Enabled = True : .Ant4Enabled = False
            .Ant1TxPower_dBm = 30 : .Ant2TxPower_dBm = 30 : .Ant3TxPower_dBm = 30 : .Ant4TxPower_dBm = 30
            .Ant1RxSens_dBm = -70 : .Ant2RxSens_dBm = -70 : .Ant3RxSens_dBm = -70 : .Ant4RxSens_dBm = -70
            .Ant1UserId = "Left" : .Ant2UserId = "Right" : .Ant3UserId = "Top" : .Ant4UserId = "Back"
            .UserG400 = True : .UseAudio = True : .G400IPAddress = "127.0.0.1" : .G400IPPort = boxPort
            .G400AudioType = "DRONE" : .G400BeepTmr = 10
        End With
    End Sub

    ''' <summary>Waits until Core has accepted the station and reads are on.</summary>
    Public Function Online() As Boolean
        Return WaitFor(Function() Form.lblCoreStatus.Text = "Core: ONLINE" AndAlso
                           Field(Of RenleTro.LLRPControl.CtrlState)("RFIDCtrlState") = RenleTro.LLRPControl.CtrlState.Running)
    End Function

    ''' <summary>Starts a run as the operator does: run number, Submit, bracelet sign-off.</summary>
    Public Sub StartRun(runNum As String)
        Form.txtRunNum.Text = runNum
        Form.btnSubmit.PerformClick()
    End Sub

    ''' <summary>A field of the main window that the program keeps to itself.</summary>
    Public Function Field(Of T)(name As String) As T
        Return CType(GetType(FrmMain).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static).GetValue(Form), T)
    End Function

    Public Sub Read(antenna As Integer, hex As String)
        Reader.Send(antenna & "," & hex & ",-55")
    End Sub

    Public Function Rows() As List(Of DataGridViewRow)
        Return Form.dgvRunItems.Rows.Cast(Of DataGridViewRow)().ToList()
    End Function

    ''' <summary>Waits until the I/O box has been sent the output in that state, after the first skip packets.</summary>
    Public Function Sent(output As Integer, state As String, Optional skip As Integer = 0) As Boolean
        Dim packet As String = "<Output>" & output & "</Output><State>" & state & "</State>"
        Return WaitFor(Function() Box.Received().Skip(skip).Any(Function(l) l.Contains(packet)), 5)
    End Function

    Public Function Paused() As Boolean
        Return WaitFor(Function() Form.lblRdrState.Text = "SYSTEM PAUSED")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Form.IsDisposed Then Form.Close()
        Dialogs.Dispose()
        Reader.Dispose()
        Box.Dispose()
        File.Delete(CoreFile)
    End Sub
End Class
