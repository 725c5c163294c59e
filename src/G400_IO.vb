' Drives the outputs of a networked I/O unit by index. Every method builds an OutputChange for an
' index and a state or blink pattern, XML-serializes it, and sends it with SendPacket as an
' "OutputChange" message with argument 1. Across the methods here, index 0 is green, 1 amber and 2
' red, 3 is set by SetAudibleState, and 4 is shared by SetSystemReadyState and SetConveyer. The
' LED_ presets send one packet per lamp, so a preset gives three separate output changes.
Imports RenleTro.MicroIO
Imports RenleTro.MicroIO.OutputChange
Public Class G400_IO
    Inherits IOControl


    ''' <summary>
    ''' The address and port are passed unchanged to IOControl.
    ''' </summary>
    Public Sub New(ByVal IPAddress As String, ByVal Port As Integer)
        MyBase.New(IPAddress, Port)
    End Sub
    Public Sub SetAudibleState(state As Boolean)
        Dim x As New OutputChange(3, state)
        SendPacket("OutputChange", 1, x.XmlSerialize())

    End Sub
    ''' <summary>
    ''' This drives output 4, the same output as SetConveyer, so a call to either one overrides the
    ''' other.
    ''' </summary>
    Public Sub SetSystemReadyState(State As Boolean)
        Dim x As New OutputChange(4, State)
        SendPacket("OutputChange", 1, x.XmlSerialize())

    End Sub
    ''' <summary>
    ''' All three lamps are switched off, each with its own packet, in the order amber, red, green.
    ''' </summary>
    Public Sub LED_Off()
        Dim amber As New OutputChange(1, False)
        SendPacket("OutputChange", 1, amber.XmlSerialize())
        Dim red As New OutputChange(2, False)
        SendPacket("OutputChange", 1, red.XmlSerialize())
        Dim green As New OutputChange(0, False)
        SendPacket("OutputChange", 1, green.XmlSerialize())
    End Sub
    ''' <summary>
    ''' Red blinks with 500 ms on, 500 ms off and a count of 5. Amber and green are turned off.
    ''' </summary>
    Public Sub LED_Startup()
        Dim red As New OutputChange(2, LEDStates.BlinkOff, 500, 500, 5)
        SendPacket("OutputChange", 1, red.XmlSerialize())
        Dim amber As New OutputChange(1, False)
        SendPacket("OutputChange", 1, amber.XmlSerialize())
        Dim green As New OutputChange(0, False)
        SendPacket("OutputChange", 1, green.XmlSerialize())
    End Sub
    ''' <summary>
    ''' The same pattern as LED_Startup, applied to amber, while red and green are off.
    ''' </summary>
    Public Sub LED_Idle()
        Dim red As New OutputChange(2, False)
        SendPacket("OutputChange", 1, red.XmlSerialize())
        Dim amber As New OutputChange(1, LEDStates.BlinkOff, 500, 500, 5)
        SendPacket("OutputChange", 1, amber.XmlSerialize())
        Dim green As New OutputChange(0, False)
        SendPacket("OutputChange", 1, green.XmlSerialize())
    End Sub
    ''' <summary>
    ''' Only green is lit, steady.
    ''' </summary>
    Public Sub LED_Running()
        Dim red As New OutputChange(2, False)
        SendPacket("OutputChange", 1, red.XmlSerialize())
        Dim amber As New OutputChange(1, False)
        SendPacket("OutputChange", 1, amber.XmlSerialize())
        Dim green As New OutputChange(0, True)
        SendPacket("OutputChange", 1, green.XmlSerialize())
    End Sub
    ''' <summary>
    ''' Only red is lit, steady.
    ''' </summary>
    Public Sub LED_Faulted()
        Dim red As New OutputChange(2, True)
        SendPacket("OutputChange", 1, red.XmlSerialize())
        Dim amber As New OutputChange(1, False)
        SendPacket("OutputChange", 1, amber.XmlSerialize())
        Dim green As New OutputChange(0, False)
        SendPacket("OutputChange", 1, green.XmlSerialize())
    End Sub
    ''' <summary>
    ''' The Count default of -1 is passed through unchanged to OutputChange.
    ''' </summary>
    Public Sub Blink(ByVal Idx As Integer, ByVal OnTime As Integer, ByVal OffTime As Integer, Optional ByVal Count As Integer = -1)
        Dim x As New OutputChange(Idx, LEDStates.BlinkOff, OnTime, OffTime, Count)
        SendPacket("OutputChange", 1, x.XmlSerialize())
    End Sub
    ''' <summary>
    ''' State is compared without regard to case, so "on" and "On" both switch the lamp on. Any
    ''' other text, including a misspelling, switches it off. The state is passed as the integer 1
    ''' or 0.
    ''' </summary>
    Public Sub LED_OnOff(ByVal LED As Integer, ByVal State As String)
        Dim c As OutputChange
        If State.ToUpper = "ON" Then
            c = New OutputChange(LED, 1)
        Else
            c = New OutputChange(LED, 0)
        End If
        SendPacket("OutputChange", 1, c.XmlSerialize())
    End Sub
    ''' <summary>
    ''' Takes the same arguments as Blink but uses LEDStates.BlinkOn instead of BlinkOff.
    ''' </summary>
    Public Sub Flash_Off(ByVal LED As Integer, ByVal OnTime As Integer, ByVal OffTime As Integer, Optional ByVal Count As Integer = -1)
        Dim x As New OutputChange(LED, LEDStates.BlinkOn, OnTime, OffTime, Count)
        SendPacket("OutputChange", 1, x.XmlSerialize())
    End Sub

    ''' <summary>
    ''' Each SetSL method changes a single lamp and leaves the others as they are.
    ''' </summary>
    Public Sub SetSLGreen(State As Boolean)
        Dim x As New OutputChange(0, State)
        SendPacket("OutputChange", 1, x.XmlSerialize())
    End Sub
    Public Sub SetSLAmber(State As Boolean)
        Dim x As New OutputChange(1, State)
        SendPacket("OutputChange", 1, x.XmlSerialize())
    End Sub
    Public Sub SetSLRed(State As Boolean)
        Dim x As New OutputChange(2, State)
        SendPacket("OutputChange", 1, x.XmlSerialize())
    End Sub
    ''' <summary>
    ''' Output 4 is also driven by SetSystemReadyState.
    ''' </summary>
    Public Sub SetConveyer(State As Boolean)
        Dim x As New OutputChange(4, State)
        SendPacket("OutputChange", 1, x.XmlSerialize())
    End Sub
End Class
