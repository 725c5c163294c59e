' Stand-in for the maker's Core client (RenleTro.CabineTrack.Syritec.Core). The Core server can't be
' had, so this client does the server's part itself from a plain text data file, named by the
' endpoint name (a path; a relative one is taken from the program's folder). Its lines:
'   station,<activation key>                                        a station Core accepts
'   run,<run>,<label>,<material>,<truck>,<drop>,<loading point>      one label of a run
' Blank lines and lines starting with # are skipped. Scans are kept for the life of the client.
Imports System.IO
Imports System.Threading
Imports MELLELIO.CabineTrack.TagStructure

Namespace RenleTro.CabineTrack.Syritec.Core

    Public Enum ErrorCode
        NO_ERROR
        ACTIVATION_DENIED
    End Enum

    Public Class CoreAuthResponse
        Public ReadOnly Property Code As ErrorCode
        Public Property ErrMsg As String

        Public Sub New(code As ErrorCode, message As String)
            Me.Code = code
            ErrMsg = message
        End Sub

        Public ReadOnly Property IsError As Boolean
            Get
                Return Code <> ErrorCode.NO_ERROR
            End Get
        End Property
    End Class

    Public Class Observation
        Public Enum ObservationType
            Asset
        End Enum

        Public ReadOnly Property Time As Date
        Public ReadOnly Property TagHex As String
        Public ReadOnly Property Station As String
        Public ReadOnly Property Antenna As Integer
        Public ReadOnly Property Type As ObservationType
        Public ReadOnly Property UserId As String
        Public ReadOnly Property Count As Integer
        Public ReadOnly Property RSSI As String

        Public Sub New(time As Date, tagHex As String, station As String, antenna As Integer, type As ObservationType, userId As String, count As Integer, rssi As String)
            Me.Time = time
            Me.TagHex = tagHex
            Me.Station = station
            Me.Antenna = antenna
            Me.Type = type
            Me.UserId = userId
            Me.Count = count
            Me.RSSI = rssi
        End Sub
    End Class

    Public Class WhatsLeft
        Public Property LabelNum As String
        Public Property MaterialNum As String
        Public Property LoadingPoint As String
    End Class

    Public Class ScanObservationResponseP2
        Public Property CurrentTime As Date
        Public Property SKU As String
        Public Property TruckNum As String
        Public Property DropNum As String
        Public Property ObsWhatsLeft As List(Of WhatsLeft)
    End Class

    Public Class CoreClientControl
        Public Delegate Sub AuthenticationChangedDelegate(sender As Object, response As CoreAuthResponse)
        Public Delegate Sub ConnectionStatusChangedDelegate(sender As Object, connected As Boolean)

        Public Event AuthenticationChanged As AuthenticationChangedDelegate
        Public Event ConnectionStatusChanged As ConnectionStatusChangedDelegate

        Private Class Label
            Public Run, Number, Material, Truck, Drop, LoadingPoint As String
        End Class

        Private ReadOnly mEndpointName As String
        Private ReadOnly mActivationKey As String
        Private ReadOnly mStopped As New ManualResetEvent(False)
        Private mThread As Thread
        Private ReadOnly mLabels As New List(Of Label)
        Private ReadOnly mScanned As New HashSet(Of Label)

        Public Sub New(endpointName As String, activationKey As String)
            mEndpointName = endpointName
            mActivationKey = activationKey
        End Sub

        ''' <summary>True while the session runs: from an accepted sign-in until Shutdown.</summary>
        Public ReadOnly Property IsRunning As Boolean
            Get
                Return mThread IsNot Nothing AndAlso mThread.IsAlive
            End Get
        End Property

        Public Sub Start()
            mThread = New Thread(AddressOf Run) With {.IsBackground = True, .Name = "CoreClientControl"}
            mThread.Start()
        End Sub

        Public Sub Shutdown()
            mStopped.Set()
        End Sub

        Public Sub ShutdownWithWait(ms As Integer)
            Shutdown()
            If mThread IsNot Nothing Then mThread.Join(ms)
        End Sub

        Private Sub Run()
            Dim stations As New List(Of String)
            Try
                Dim file As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, mEndpointName)
                For Each line In System.IO.File.ReadAllLines(file)
                    Dim f() As String = line.Split(","c).Select(Function(s) s.Trim()).ToArray()
                    If f(0) = "station" AndAlso f.Length >= 2 Then
                        stations.Add(f(1))
                    ElseIf f(0) = "run" AndAlso f.Length >= 7 Then
                        mLabels.Add(New Label With {.Run = f(1), .Number = f(2), .Material = f(3), .Truck = f(4), .Drop = f(5), .LoadingPoint = f(6)})
                    End If
                Next
            Catch ex As Exception
                RaiseEvent ConnectionStatusChanged(Me, False)
                RaiseEvent AuthenticationChanged(Me, New CoreAuthResponse(ErrorCode.ACTIVATION_DENIED, "Core cannot be reached: " & ex.Message))
                Return
            End Try

            RaiseEvent ConnectionStatusChanged(Me, True)
            If Not stations.Contains(mActivationKey) Then
                RaiseEvent AuthenticationChanged(Me, New CoreAuthResponse(ErrorCode.ACTIVATION_DENIED, "Activation key " & mActivationKey & " is not accepted. "))
                Return
            End If
            RaiseEvent AuthenticationChanged(Me, New CoreAuthResponse(ErrorCode.NO_ERROR, ""))
            mStopped.WaitOne()
        End Sub

        ''' <summary>
        ''' Checks a scanned label against the run. False when the run is unknown or has no label left
        ''' unscanned. Otherwise the scan is recorded (unless mode is "X", which only asks) and the
        ''' response carries the label's details and, when it belongs to the run, the labels still left.
        ''' </summary>
        Public Function LogScanObservationShipping(observation As Observation, runNum As String, redDot As Char, mode As Char, ByRef response As ScanObservationResponseP2) As Boolean
            SyncLock mLabels
                Dim runLabels As List(Of Label) = mLabels.Where(Function(l) l.Run = runNum).ToList()
                If Not runLabels.Any(Function(l) Not mScanned.Contains(l)) Then Return False

                Dim tag As Tag128Shipping = Tag128Shipping.TryConvertTagHexToTag128Shipping(observation.TagHex)
                Dim labelNum As String = If(tag Is Nothing, "", tag.SeqId.ToString())
                Dim known As Label = If(runLabels.FirstOrDefault(Function(l) l.Number = labelNum), mLabels.FirstOrDefault(Function(l) l.Number = labelNum))
                Dim ofRun As Boolean = known IsNot Nothing AndAlso known.Run = runNum
                If ofRun AndAlso mode <> "X"c Then mScanned.Add(known)

                response = New ScanObservationResponseP2 With {
                    .CurrentTime = Date.Now,
                    .SKU = If(known Is Nothing, "", known.Material),
                    .TruckNum = If(known Is Nothing, "", known.Truck),
                    .DropNum = If(known Is Nothing, "", known.Drop)}
                If ofRun Then
                    response.ObsWhatsLeft = runLabels.Where(Function(l) Not mScanned.Contains(l)).
                        Select(Function(l) New WhatsLeft With {.LabelNum = l.Number, .MaterialNum = l.Material, .LoadingPoint = l.LoadingPoint}).ToList()
                End If
                Return True
            End SyncLock
        End Function
    End Class

End Namespace
