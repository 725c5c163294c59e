' Stand-in for the maker's RFID reader library (RenleTro.LLRPControl, TagManager). The real reader is a
' network device; this control talks to a reader peer over TCP instead: the peer's first line is the
' reader's activation key, and each further line is one read, "antenna,EPC hex,RSSI".
Imports System.IO
Imports System.Net.Sockets
Imports System.Threading

Namespace RenleTro

    ''' <summary>A tag as the reader reports it.</summary>
    Public Class EPCTag
        ''' <summary>Builds the tag object for a read; a tag library can register its own type.</summary>
        Public Shared Property Factory As Func(Of String, EPCTag) = Function(hex) New EPCTag(hex)

        Public ReadOnly Property TagStr As String

        Public Sub New(hex As String)
            TagStr = hex.ToUpperInvariant()
        End Sub

        Public Function GetHexStringFull() As String
            Return TagStr
        End Function
    End Class

    Public Class LLRPControl
        Public Enum CtrlState
            Idle
            Initializing
            Running
        End Enum

        Public Enum CtrlEventId
            EnableRead
            DisableRead
        End Enum

        Public Class RFIDMode
            Public Enum RFIDModeIdentifier
                MaxThroughput
                HybridMode
                DenseReader_M4
                DenseReader_M8
                MaxMiller
                AutoSet
                AutoSet_Statid
                AutoSet_Static_Fast
                AutoSet_Static_DRM
            End Enum

            Public Enum RFIDSearchMode
                Reader_Selected
                Single_Target
                Dual_Target
                Single_Target_With_Suppression
            End Enum

            Public Enum RFIDSession
                Session0
                Session1
                Session2
                Session3
            End Enum

            Public Property ReaderMode As RFIDModeIdentifier
            Public Property SearchMode As RFIDSearchMode
            Public Property Session As RFIDSession
        End Class

        Public Class TagActivity
            Public Property Antenna As Integer
            Public Property EPCTag As EPCTag
            Public Property RSSI As Double

            Public ReadOnly Property Tag As EPCTag
                Get
                    Return EPCTag
                End Get
            End Property
        End Class

        Public Delegate Sub ConnectionStatusChangedDelegate(connected As Boolean)
        Public Delegate Sub StatusChangeDelegate(sender As LLRPControl, state As CtrlState)
        Public Delegate Sub TagObservedDelegate(sender As Object, tags As ArrayList)

        Public Event ConnectionStatusChanged As ConnectionStatusChangedDelegate
        Public Event StatusChange As StatusChangeDelegate
        Public Event TagsObserved As TagObservedDelegate

        Public Const DefaultPort As Integer = 5084

        Private ReadOnly mHost As String
        Private ReadOnly mPort As Integer
        Private mThread As Thread
        Private mClient As TcpClient
        Private mStop As Boolean
        Private mConnected As Boolean
        Private mReading As Boolean
        Private ReadOnly mAntennaEnabled As New Dictionary(Of Integer, Boolean)

        Public ReadOnly Property ActivationKey As String
        Private ReadOnly mMode As New RFIDMode

        Public Sub New(address As String)
            Dim parts() As String = If(address, "").Split(":"c)
            mHost = parts(0).Trim()
            mPort = If(parts.Length > 1, CInt(parts(1)), DefaultPort)
        End Sub

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return mConnected
            End Get
        End Property

        ''' <summary>True while the control's thread runs, between Start and Shutdown.</summary>
        Public ReadOnly Property IsRunning As Boolean
            Get
                Return mThread IsNot Nothing AndAlso mThread.IsAlive
            End Get
        End Property

        Public Sub SetRFIDConfig(readerMode As RFIDMode.RFIDModeIdentifier, session As RFIDMode.RFIDSession, searchMode As RFIDMode.RFIDSearchMode)
            mMode.ReaderMode = readerMode
            mMode.Session = session
            mMode.SearchMode = searchMode
        End Sub

        Public Sub ClearAntennaConfiguration()
            SyncLock mAntennaEnabled
                mAntennaEnabled.Clear()
            End SyncLock
        End Sub

        Public Sub SetAntennaConfiguration(antenna As Integer, enabled As Boolean, txPower_dBm As Double, rxSens_dBm As Double)
            SyncLock mAntennaEnabled
                mAntennaEnabled(antenna) = enabled
            End SyncLock
        End Sub

        Public Sub Start()
            mStop = False
            RaiseEvent StatusChange(Me, CtrlState.Initializing)
            mThread = New Thread(AddressOf Run) With {.IsBackground = True, .Name = "LLRPControl"}
            mThread.Start()
        End Sub

        Public Sub EnableRead(id As CtrlEventId)
            mReading = True
            RaiseEvent StatusChange(Me, CtrlState.Running)
        End Sub

        Public Sub DisableRead()
            mReading = False
            RaiseEvent StatusChange(Me, CtrlState.Idle)
        End Sub

        Public Sub Shutdown()
            mStop = True
            mReading = False
            Dim client As TcpClient = mClient
            If client IsNot Nothing Then client.Close()
        End Sub

        Public Sub ShutdownWithWait(ms As Integer)
            Shutdown()
            If mThread IsNot Nothing Then mThread.Join(ms)
        End Sub

        Private Sub Run()
            ' Keep trying while nothing answers; FrmMain's startup timer reports a reader that never comes.
            While Not mStop
                Try
                    mClient = New TcpClient()
                    mClient.Connect(mHost, mPort)
                    Exit While
                Catch ex As Exception
                    mClient.Close()
                    mClient = Nothing
                    Thread.Sleep(500)
                End Try
            End While
            If mStop Then Return

            Try
                Using reader As New StreamReader(mClient.GetStream())
                    _ActivationKey = reader.ReadLine()
                    If _ActivationKey Is Nothing OrElse mStop Then Return
                    _ActivationKey = _ActivationKey.Trim()
                    mConnected = True
                    RaiseEvent StatusChange(Me, CtrlState.Idle)
                    RaiseEvent ConnectionStatusChanged(True)

                    Dim line As String = reader.ReadLine()
                    While line IsNot Nothing AndAlso Not mStop
                        Dim read As TagActivity = ParseRead(line)
                        If read IsNot Nothing AndAlso mReading AndAlso AntennaEnabled(read.Antenna) Then
                            RaiseEvent TagsObserved(Me, New ArrayList From {read})
                        End If
                        line = reader.ReadLine()
                    End While
                End Using
            Catch ex As Exception
                ' The connection dropped or was closed by Shutdown.
            Finally
                mClient.Close()
                Dim wasConnected As Boolean = mConnected
                mConnected = False
                If wasConnected AndAlso Not mStop Then RaiseEvent ConnectionStatusChanged(False)
            End Try
        End Sub

        Private Function AntennaEnabled(antenna As Integer) As Boolean
            SyncLock mAntennaEnabled
                Dim enabled As Boolean
                Return Not mAntennaEnabled.TryGetValue(antenna, enabled) OrElse enabled
            End SyncLock
        End Function

        Private Shared Function ParseRead(line As String) As TagActivity
            Dim parts() As String = line.Split(","c)
            Dim antenna As Integer
            Dim rssi As Double
            If parts.Length < 3 OrElse Not Integer.TryParse(parts(0).Trim(), antenna) OrElse
               Not Double.TryParse(parts(2).Trim(), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, rssi) Then
                Return Nothing
            End If
            Return New TagActivity With {.Antenna = antenna, .EPCTag = EPCTag.Factory(parts(1).Trim()), .RSSI = rssi}
        End Function
    End Class

    ''' <summary>Tracks the tags seen, so a tag read again within Remove_TimeOut ms is not new.</summary>
    Public Class TagManager
        Public Enum TagStatus
            NowTracked
            AlreadyTracked
        End Enum

        Private ReadOnly mLastSeen As New Dictionary(Of String, Date)

        Public Property Remove_TimeOut As Integer

        Public Sub New(readerId As Integer, removeTimeoutMs As Integer, scanTimeMs As Integer, halfScanTimeMs As Integer)
            Remove_TimeOut = removeTimeoutMs
        End Sub

        Public Function AddTag(hex As String, userId As String) As TagStatus
            SyncLock mLastSeen
                Dim now As Date = Date.Now
                Dim last As Date
                Dim seenRecently As Boolean = mLastSeen.TryGetValue(hex, last) AndAlso (now - last).TotalMilliseconds < Remove_TimeOut
                mLastSeen(hex) = now
                Return If(seenRecently, TagStatus.AlreadyTracked, TagStatus.NowTracked)
            End SyncLock
        End Function
    End Class

End Namespace
