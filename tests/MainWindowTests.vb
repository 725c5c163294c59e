Imports System.IO

''' <summary>The main window's jobs, run as an operator runs them.</summary>
Public Class MainWindowTests

    <Fact>
    Public Sub Start_ConnectsReaderAndCore_AndScansARunTagGreen()
        Using s As New Station()
            Assert.True(s.Online())
            Assert.Equal("Reader: ONLINE", s.Form.lblReaderStatus.Text)
            Assert.Equal("Dock 1", s.Form.lblStationName.Text)
            ' Output 4, which SetConveyer and SetSystemReadyState drive, is on once the station is
            ' online.
            Assert.True(s.Sent(4, "On"))

            s.StartRun("R1")
            Assert.Equal("Scanning for Run Num :  R1", s.Form.lblRdrState.Text)
            ' Packets are counted here so that the green check below looks only at what the scan
            ' sends.
            Dim before As Integer = s.Box.Received().Count
            s.Read(1, Station.VTag(1001))
            Assert.True(WaitFor(Function() s.Rows().Any(Function(r) r.DefaultCellStyle.BackColor = Color.LightGreen)))
            ' Run R1 holds tags 1001 and 1002, so reading 1001 lists both rows and counts one of
            ' the two.
            Assert.Equal("1 / 2 Tags", s.Form.lblCount.Text)
            ' The rows are sorted because their order in the grid is not what this checks.
            Assert.Equal({"1001", "1002"}, s.Rows().Select(Function(r) CStr(r.Cells(0).Value)).OrderBy(Function(l) l))
            Assert.True(s.Sent(0, "On", before))
            Assert.Empty(s.Dialogs.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Start_WithDefaultAntennaIds_AsksToCalibrate_AndAppliesFontAndRedDot()
        ' All four antennas keep the same default id text, which should bring up the calibration
        ' prompt; "Average" gives a 14-point grid font.
        Using s As New Station(setup:=Sub(f)
                                          With App.Configuration
                                              .Ant1UserId = "Left Left Phone Cord Faces the Wall" : .Ant2UserId = .Ant1UserId
                                              .Ant3UserId = .Ant1UserId : .Ant4UserId = .Ant1UserId
                                              .View_Font_Size = "Average" : .RedDotMode = True
                                          End With
                                      End Sub)
            Assert.True(WaitFor(Function() s.Dialogs.Messages.Contains("Calibrate Antennas from Reader Configuration Menu.")))
            Assert.Equal(14, s.Form.dgvRunItems.DefaultCellStyle.Font.Size)
            Assert.Equal("Dock 1 (Red Dot)", s.Form.lblStationName.Text)
            Assert.Equal(Color.Red, s.Form.lblStationName.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub Start_WithASavedPause_ComesBackPaused()
        ' A pause saved in the settings is restored at start, with the activate button ready to
        ' clear it.
        Using s As New Station(setup:=Sub(f) App.Configuration.PauseSystem = True)
            Assert.True(s.Paused())
            Assert.True(WaitFor(Function() s.Dialogs.Messages.Contains("System is in Pause/Bypass Mode")))
            Assert.True(s.Form.btnActivateFunc.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Core_RefusingTheKey_ShowsNotConnected_AndBypasses_AndActivateNeedsCore()
        ' The reader peer greets with a key Core does not accept, so Core shuts down and the
        ' station starts in bypass.
        Using s As New Station(readerKey:="UNKNOWN-KEY")
            Assert.True(s.Paused())
            Assert.Equal("Core: NOT CONNECTED", s.Form.lblCoreStatus.Text)
            Assert.Contains("Core Shut Down", s.Dialogs.Messages)

            ' Activate will not clear the pause while Core is down, and the state text stays
            ' SYSTEM PAUSED.
            s.Form.btnActivateFunc.PerformClick()
            Assert.Contains("You cannot reset the system because the system is not connected to Core.", s.Dialogs.Messages)
            Assert.Equal("SYSTEM PAUSED", s.Form.lblRdrState.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Reader_Lost_Bypasses_ReportsAReaderThatDoesNotComeBack_AndTheRebuiltControllerReadsAgain()
        Using s As New Station()
            Assert.True(s.Online())
            s.Reader.Greet(Nothing)   ' the rebuilt controller's connection gets no answer yet
            ' Dropping the reader's connection pauses the station and reports the loss.
            s.Reader.Drop()
            Assert.True(s.Paused())
            Assert.Equal("Reader: NOT CONNECTED", s.Form.lblReaderStatus.Text)
            Assert.Contains("Reader Disconnect", s.Dialogs.Messages)
            ' The reader control retries every 500 ms while nothing answers, so a second
            ' connection shows the rebuilt controller trying again.
            Assert.True(WaitFor(Function() s.Reader.Connections >= 2, 15))
            s.Form.tmrReaderStartupExpire.Interval = 300   ' the 15 s check, shortened
            Assert.True(WaitFor(Function() s.Dialogs.Messages.Contains("Reader cannot be accessed. Check the physical connection of the reader.")))
            Assert.Equal("SYSTEM PAUSED", s.Form.lblRdrState.Text)
            ' Sending the accepted key as the first line completes the rebuilt controller's
            ' connection, and the station comes back online.
            s.Reader.Greet(Station.Key)
            Assert.True(WaitFor(Function() s.Form.lblReaderStatus.Text = "Reader: ONLINE", 15))
            Assert.True(s.Online())
        End Using
    End Sub

    <Fact>
    Public Sub Reader_NotThereInTime_ReportsItAndBypasses()
        ' A closed listener's address gives a reader that never answers. The reader control keeps
        ' retrying without raising an error, so the shortened startup timer is what reports it.
        Dim closed As New LoopbackPeer()
        Dim address As String = closed.Address
        closed.Dispose()
        Using s As New Station(setup:=Sub(f)
                                          App.Configuration.Impinj_Reader_Address = address
                                          f.tmrReaderStartupExpire.Interval = 300
                                      End Sub)
            Assert.True(s.Paused())
            Assert.Contains("Reader cannot be accessed. Check the physical connection of the reader.", s.Dialogs.Messages)
            Assert.Contains("Reader Project Error", s.Dialogs.Messages)
            Assert.Equal("Reader: NOT CONNECTED", s.Form.lblReaderStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Submit_WarnsOnAnEmptyRunNumber_AndAsksBeforeErasingAnUnfinishedGrid()
        Using s As New Station()
            Assert.True(s.Online())
            ' A run number made of only a space counts as empty.
            s.StartRun(" ")
            Assert.Contains("Please Enter A Valid Run Number", s.Dialogs.Messages)
            Assert.Equal("NO RUN NUM ENTERED", s.Form.lblRdrState.Text)

            s.StartRun("R1")
            s.Read(1, Station.VTag(1001))   ' 1002 of R1 stays unfinished
            Assert.True(WaitFor(Function() s.Rows().Count = 2))
            ' Answering No to the warning about the unfinished grid keeps R1's rows and its
            ' scanning state.
            s.Dialogs.MessageAnswer = DialogResult.No
            s.StartRun("R2")
            Assert.Contains(s.Dialogs.Messages, Function(m) m.StartsWith("The previous run is not empty!"))
            Assert.Equal(2, s.Rows().Count)
            Assert.Equal("Scanning for Run Num :  R1", s.Form.lblRdrState.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Submit_WithoutSignOff_StartsNoRun()
        Using s As New Station()
            Assert.True(s.Online())
            ' With no sign-off id from the dialog, no run is started.
            s.Dialogs.SignOffId = Nothing
            s.StartRun("R1")
            Assert.Equal("NO RUN NUM ENTERED", s.Form.lblRdrState.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Tags_WithoutARun_Bypass()
        Using s As New Station()
            Assert.True(s.Online())
            ' A tag read before any run is started pauses the station.
            s.Read(1, Station.VTag(1001))
            Assert.True(s.Paused())
            Assert.Contains("You Must Start a New Run", s.Dialogs.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Tags_OutsideTheRun_Bypass_AndTheFirstMessageIsKept()
        Using s As New Station()
            Assert.True(s.Online())
            s.StartRun("R1")
            ' Tag 2001 belongs to no row of R1. Once the station is paused, the unreadable tag
            ' that follows adds no second message.
            s.Read(1, Station.VTag(2001))
            s.Read(2, "ABCDEF")
            Assert.True(s.Paused())
            Assert.Equal({"Unexpected Tag Scanned"}, s.Dialogs.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Tags_ThatAreNoShippingTag_Bypass()
        Using s As New Station()
            Assert.True(s.Online())
            s.StartRun("R1")
            ' Six hex digits are not a 32-digit shipping tag, so the read arrives as a plain
            ' EPCTag and the station reports the 002 conversion failure.
            s.Read(1, "ABCDEF")
            Assert.True(s.Paused())
            Assert.Contains(s.Dialogs.Messages, Function(m) m.Contains("002 Failed to convert"))
        End Using
    End Sub

    <Fact>
    Public Sub Tags_WhenNothingIsLeft_Bypass_AndATrackedTagIsReadOnce()
        Using s As New Station()
            Assert.True(s.Online())
            s.StartRun("R1")
            s.Read(1, Station.VTag(1001))
            ' Reading 1001 twice must not add a row, and the second read must not count as a new
            ' tag.
            s.Read(1, Station.VTag(1001))
            s.Read(2, Station.VTag(1002))
            Assert.True(WaitFor(Function() s.Rows().Where(Function(r) r.DefaultCellStyle.BackColor = Color.LightGreen).Count() = 2))
            ' Pumping for half a second gives any late effect of the repeat read time to show
            ' before the rows are counted.
            Pump(0.5)
            Assert.Equal(2, s.Rows().Count)
            ' Once every tag is read, a tag outside the run gives this message rather than
            ' "Unexpected Tag Scanned".
            s.Read(3, Station.VTag(2001))
            Assert.True(s.Paused())
            Assert.Contains("No Unique Tags Remain For Selected PU", s.Dialogs.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Tags_FromADisabledAntenna_AreNotRead()
        Using s As New Station()
            Assert.True(s.Online())
            s.StartRun("R1")
            ' The reader control drops reads from an antenna set as disabled and reads every
            ' antenna never configured. The station is expected to disable antenna 4, so only 1002
            ' turns green.
            s.Read(4, Station.VTag(1001))
            s.Read(1, Station.VTag(1002))
            Assert.True(WaitFor(Function() s.Rows().Any(Function(r) r.DefaultCellStyle.BackColor = Color.LightGreen)))
            Pump(0.3)
            Assert.Equal("1002", CStr(s.Rows().Single(Function(r) r.DefaultCellStyle.BackColor = Color.LightGreen).Cells(0).Value))
        End Using
    End Sub

    <Fact>
    Public Sub RedDot_Menu_TogglesAndSaves_AndRedDotScansAddRedRows()
        Using s As New Station()
            Assert.True(s.Online())
            ' The menu flips RedDotMode and writes the settings file at once.
            s.Form.mnuRedDot.PerformClick()
            Assert.True(App.Configuration.RedDotMode)
            Assert.Contains("<RedDotMode>true</RedDotMode>", File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "StationSettings.xml")))
            Assert.Equal("Dock 1 (Red Dot)", s.Form.lblStationName.Text)

            s.StartRun("R1")
            s.Read(1, Station.VTag(1001))
            Assert.True(WaitFor(Function() s.Rows().Any(Function(r) r.DefaultCellStyle.BackColor = Color.Red)))
            Dim red As DataGridViewRow = s.Rows().First(Function(r) r.DefaultCellStyle.BackColor = Color.Red)
            ' A red row's first four cells hold the tag number and the run's other fields for
            ' 1001, and its Tag is "Tags".
            Assert.Equal({"1001", "MAT-A", "TRUCK-7", "DROP-2"}, red.Cells.Cast(Of DataGridViewCell)().Take(4).Select(Function(c) CStr(c.Value)))
            Assert.Equal("Tags", red.Tag)

            s.Form.mnuRedDot.PerformClick()
            Assert.False(App.Configuration.RedDotMode)
            ' Turning red dot off gives the name label back its normal colour.
            Assert.Equal(Color.AntiqueWhite, s.Form.lblStationName.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub Pause_LightsRed_SoundsTheDrone_UntilItsTimer_AndIsSaved()
        ' A drone timer of 1 lets the test see the drone stop.
        Using s As New Station(setup:=Sub(f) App.Configuration.G400BeepTmr = 1)
            Assert.True(s.Online())
            Dim before As Integer = s.Box.Received().Count
            s.Read(1, Station.VTag(1001))
            Assert.True(s.Paused())
            ' The pause lights output 2, which SetSLRed drives, and sounds output 3, which
            ' SetAudibleState drives.
            Assert.True(s.Sent(2, "On", before))
            Assert.True(s.Sent(3, "On", before))
            Assert.True(s.Form.btnActivateFunc.Enabled)
            Assert.True(App.Configuration.PauseSystem)
            ' With the default audio type, the beep interval timer stays off and output 3 sounds
            ' one long drone.
            Assert.False(s.Form.tmrAudioBeepInterval.Enabled)
            Dim sounding As Integer = s.Box.Received().Count
            ' An Off for output 3 after the drone began shows that its timer ended the drone, and
            ' the alarm timer is stopped by then.
            Assert.True(s.Sent(3, "Off", sounding))
            Assert.False(s.Form.tmrAudioAlarm.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Pause_InBeepMode_Beeps()
        Using s As New Station(setup:=Sub(f) App.Configuration.G400AudioType = "BEEP")
            Assert.True(s.Online())
            s.Read(1, Station.VTag(1001))
            Assert.True(s.Paused())
            ' In BEEP mode the interval timer runs, and the alarm timer is set to 10000 ms.
            Assert.True(s.Form.tmrAudioBeepInterval.Enabled)
            Assert.Equal(10000, s.Form.tmrAudioAlarm.Interval)
            Dim before As Integer = s.Box.Received().Count
            ' Output 3 goes off and then on again; each change is checked against packets newer
            ' than the previous check.
            Assert.True(s.Sent(3, "Off", before))
            Assert.True(s.Sent(3, "On", s.Box.Received().Count))
        End Using
    End Sub

    <Fact>
    Public Sub ActivateTrigger_AfterSignOff_ClearsThePause()
        Using s As New Station()
            Assert.True(s.Online())
            s.Read(1, Station.VTag(1001))
            Assert.True(s.Paused())
            Dim before As Integer = s.Box.Received().Count
            ' Activate after sign-off switches off each of the five outputs, including output 4
            ' for system ready. It also clears the saved pause and leaves no run.
            s.Form.btnActivateFunc.PerformClick()
            For Each output In {3, 1, 2, 0, 4}
                Assert.True(s.Sent(output, "Off", before))
            Next
            Assert.False(s.Form.btnActivateFunc.Enabled)
            Assert.False(App.Configuration.PauseSystem)
            Assert.Equal("NO RUN NUM ENTERED", s.Form.lblRdrState.Text)

            s.StartRun("R1")
            s.Read(1, Station.VTag(1002))
            Assert.True(WaitFor(Function() s.Rows().Any(Function(r) r.DefaultCellStyle.BackColor = Color.LightGreen)))
        End Using
    End Sub

    <Fact>
    Public Sub Options_ChangesAreAppliedByTheMainWindow()
        Using s As New Station()
            Assert.True(s.Online())
            ' The options dialog opens once this password is given, and OnOptions fills its fields
            ' and confirms them.
            s.Dialogs.Password = "secret"
            s.Dialogs.OnOptions = Sub(f)
                                      f.cbFontSize.SelectedItem = "Extra Large"
                                      f.txtUserId1.Text = "Gate"
                                      ' Pointing Core at another endpoint name drops the Core
                                      ' connection.
                                      f.txtCoreEndpointName.Text = "Elsewhere"
                                      f.btnOK.PerformClick()
                                  End Sub
            s.Form.mnuOptions.PerformClick()
            Assert.Equal(22, s.Form.dgvRunItems.DefaultCellStyle.Font.Size)
            ' Antenna user ids are stored under the antenna number written as text.
            Assert.Equal("Gate", s.Field(Of Dictionary(Of String, String))("mAntennaUserIds")("1"))
            Assert.Equal("Core: NOT CONNECTED", s.Form.lblCoreStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Exit_ShutsDownCoreReaderAndBox_AndSavesTheWindow()
        Using s As New Station()
            Assert.True(s.Online())
            ' The controls are taken before exit because the form is disposed afterwards.
            Dim core = s.Field(Of RenleTro.CabineTrack.Syritec.Core.CoreClientControl)("mCoreClient")
            Dim reader = s.Field(Of RenleTro.LLRPControl)("mRFIDCtrl")
            s.Form.mnuExit.PerformClick()
            Assert.True(s.Form.IsDisposed)
            Assert.False(core.IsRunning)
            Assert.False(reader.IsRunning)
            Assert.True(s.Sent(3, "Off"))
            Assert.Equal(s.Form.Bounds.Size, App.Configuration.Bounds.Size)
            ' Exit stores the current time and the window size, and the saved XML carries that
            ' time to the second.
            Assert.True((Date.Now - App.Configuration.Previous_Time_Interval).TotalMinutes < 1)
            Assert.Contains("<Previous_Time_Interval>" & App.Configuration.Previous_Time_Interval.ToString("yyyy-MM-ddTHH:mm:ss"),
                            File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "StationSettings.xml")))
        End Using
    End Sub

    <Fact>
    Public Sub Grid_AndItsScrollBar_FollowEachOther()
        ' Thirty rows for run R3, tags 3001 to 3030, are appended to the file named as Core's
        ' endpoint, so the grid has enough rows to scroll.
        Using s As New Station(setup:=Sub(f) File.AppendAllLines(App.Configuration.CoreEndPointName,
                                                                 Enumerable.Range(3001, 30).Select(Function(l) "run,R3," & l & ",M,T,D,LP")))
            Assert.True(s.Online())
            s.StartRun("R3")
            s.Read(1, Station.VTag(3001))
            Assert.True(WaitFor(Function() s.Rows().Count = 30))
            ' OnScroll is protected, so it is called by reflection to raise Scroll the way a
            ' user's drag would.
            Dim scroll = Sub(c As Control, e As ScrollEventArgs) c.GetType().GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
            ' Moving the grid to row 12 must move the scroll bar to 12, and moving the bar to 5
            ' must scroll the grid to row 5.
            scroll(s.Form.dgvRunItems, New ScrollEventArgs(ScrollEventType.ThumbPosition, 0, 12, ScrollOrientation.VerticalScroll))
            Assert.Equal(12, s.Form.dgvScrollBar.Value)
            scroll(s.Form.dgvScrollBar, New ScrollEventArgs(ScrollEventType.ThumbPosition, 5))
            Assert.Equal(5, s.Form.dgvRunItems.FirstDisplayedScrollingRowIndex)
        End Using
    End Sub

End Class
