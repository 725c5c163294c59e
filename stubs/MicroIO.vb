' Stand-in for the maker's network I/O library (RenleTro.MicroIO). The I/O box is a network device;
' this control sends each packet as one line, "name channel payload", over TCP to a listener.
Imports System.IO
Imports System.Net.Sockets
Imports System.Xml
Imports System.Xml.Serialization

Namespace RenleTro.MicroIO

    Public Class IOControl
        Private ReadOnly mIPAddress As String
        Private ReadOnly mPort As Integer
        Private mClient As TcpClient
        Private mWriter As StreamWriter

        Public Sub New(ipAddress As String, port As Integer)
            mIPAddress = ipAddress
            mPort = port
        End Sub

        ''' <summary>Connects to the box; throws when nothing answers.</summary>
        Public Sub Start()
            mClient = New TcpClient()
            mClient.Connect(mIPAddress, mPort)
            mWriter = New StreamWriter(mClient.GetStream()) With {.AutoFlush = True, .NewLine = vbLf}
        End Sub

        Public ReadOnly Property IsRunning As Boolean
            Get
                Return mClient IsNot Nothing AndAlso mClient.Connected
            End Get
        End Property

        Public Sub Shutdown()
            If mClient IsNot Nothing Then mClient.Close()
            mClient = Nothing
        End Sub

        Public Sub SendPacket(name As String, channel As Integer, payload As String)
            SyncLock Me
                If mWriter Is Nothing Then Throw New InvalidOperationException("The I/O box is not started.")
                mWriter.WriteLine(name & " " & channel & " " & payload)
            End SyncLock
        End Sub
    End Class

    ''' <summary>Sets one output: on, off, or blinking for a number of on/off cycles.</summary>
    Public Class OutputChange
        Public Enum LEDStates
            Off
            [On]
            BlinkOff
            BlinkOn
        End Enum

        Public Property Output As Integer
        Public Property State As LEDStates
        Public Property OnTime As Integer
        Public Property OffTime As Integer
        Public Property Count As Integer

        Public Sub New()
        End Sub

        Public Sub New(output As Integer, state As Boolean)
            Me.Output = output
            Me.State = If(state, LEDStates.On, LEDStates.Off)
        End Sub

        Public Sub New(output As Integer, state As Integer)
            Me.New(output, state <> 0)
        End Sub

        Public Sub New(output As Integer, state As LEDStates, onTime As Integer, offTime As Integer, count As Integer)
            Me.Output = output
            Me.State = state
            Me.OnTime = onTime
            Me.OffTime = offTime
            Me.Count = count
        End Sub

        Public Function XmlSerialize() As String
            Dim settings As New XmlWriterSettings With {.OmitXmlDeclaration = True, .Indent = False}
            Dim names As New XmlSerializerNamespaces()
            names.Add("", "")
            Using text As New StringWriter()
                Using writer As XmlWriter = XmlWriter.Create(text, settings)
                    Call New XmlSerializer(GetType(OutputChange)).Serialize(writer, Me, names)
                End Using
                Return text.ToString()
            End Using
        End Function
    End Class

End Namespace
