Imports System.Xml.Linq

''' <summary>The I/O box driver against a listener in the box's place.</summary>
Public Class IOBoxTests

    ''' <summary>A received packet as "output state onTime offTime count".</summary>
    Private Shared Function Packet(line As String) As String
        ' Cuts the line at its first "<" to drop the packet name and channel, then joins the XML
        ' elements' values in serialized order, so "OutputChange 1
        ' <OutputChange><Output>2</Output><State>On</State><OnTime>0</OnTime><OffTime>0</OffTime><Count>0</Count></OutputChange>"
        ' becomes "2 On 0 0 0".
        Return String.Join(" ", XElement.Parse(line.Substring(line.IndexOf("<"c))).Elements().Select(Function(e) e.Value))
    End Function

    <Fact>
    Public Sub EachCall_SendsTheOutputChangesItsCommentsDescribe()
        Using box As New LoopbackPeer()
            Dim io As New G400_IO("127.0.0.1", box.Port)
            io.Start()
            ' Counts what the listener already holds, makes the call, and waits for at least the
            ' expected number of new lines. It then compares every line after that point in order,
            ' so an extra or reordered packet fails.
            Dim expect = Sub(send As Action, packets As String())
                             Dim before As Integer = box.Received().Count
                             send()
                             Assert.True(WaitFor(Function() box.Received().Count >= before + packets.Length))
                             Assert.Equal(packets, box.Received().Skip(before).Select(AddressOf Packet))
                         End Sub

            expect(Sub() io.SetSLRed(True), {"2 On 0 0 0"})
            ' The raw line puts the name and channel ahead of XML that has no declaration or
            ' namespace attributes.
            Assert.StartsWith("OutputChange 1 <OutputChange><Output>2</Output><State>On</State>", box.Received()(0))
            expect(Sub() io.SetSLGreen(True), {"0 On 0 0 0"})
            expect(Sub() io.SetSLAmber(False), {"1 Off 0 0 0"})
            expect(Sub() io.SetAudibleState(True), {"3 On 0 0 0"})
            expect(Sub() io.SetConveyer(True), {"4 On 0 0 0"})
            expect(Sub() io.SetSystemReadyState(False), {"4 Off 0 0 0"})
            ' Output 2 blinks 500 ms on and 500 ms off, five times, before the other two lights
            ' are switched off.
            expect(Sub() io.LED_Startup(), {"2 BlinkOff 500 500 5", "1 Off 0 0 0", "0 Off 0 0 0"})
            expect(Sub() io.LED_Idle(), {"2 Off 0 0 0", "1 BlinkOff 500 500 5", "0 Off 0 0 0"})
            expect(Sub() io.LED_Running(), {"2 Off 0 0 0", "1 Off 0 0 0", "0 On 0 0 0"})
            expect(Sub() io.LED_Faulted(), {"2 On 0 0 0", "1 Off 0 0 0", "0 Off 0 0 0"})
            ' LED_Off sends output 1 before output 2.
            expect(Sub() io.LED_Off(), {"1 Off 0 0 0", "2 Off 0 0 0", "0 Off 0 0 0"})
            ' Blink takes no count and sends -1 in its place.
            expect(Sub() io.Blink(3, 200, 100), {"3 BlinkOff 200 100 -1"})
            expect(Sub() io.Flash_Off(1, 250, 150, 2), {"1 BlinkOn 250 150 2"})
            expect(Sub() io.LED_OnOff(0, "on"), {"0 On 0 0 0"})
            ' A word other than "on" switches the output off rather than blinking it.
            expect(Sub() io.LED_OnOff(0, "blink"), {"0 Off 0 0 0"})
            io.Shutdown()
        End Using
    End Sub

    <Fact>
    Public Sub Station_WithoutTheBox_RunsOn()
        ' Closing a listener leaves a port with nothing behind it, so the box cannot connect; the
        ' station must still come online and scan green.
        Dim closed As New LoopbackPeer()
        Dim port As Integer = closed.Port
        closed.Dispose()
        Using s As New Station(setup:=Sub(f) App.Configuration.G400IPPort = port)
            Assert.True(s.Online())
            s.StartRun("R1")
            s.Read(1, Station.VTag(1001))
            Assert.True(WaitFor(Function() s.Rows().Any(Function(r) r.DefaultCellStyle.BackColor = Color.LightGreen)))
        End Using
    End Sub

End Class
