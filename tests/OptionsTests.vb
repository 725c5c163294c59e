Imports RenleTro.Logger

''' <summary>
''' The options dialog as FrmMain creates it, shown without a modal loop so the test drives it;
''' the dialog answerer closes its message boxes and keeps their texts.
''' </summary>
Public Class OptionsTests
    Implements IDisposable

    ''' <summary>
    ''' The answerer's timer only acts on visible modal forms, so it closes the message boxes this
    ''' dialog raises and records their texts, but never touches mForm itself, which is shown
    ''' modelessly.
    ''' </summary>
    Private ReadOnly mDialogs As New DialogAnswerer()
    Private ReadOnly mForm As FrmOptions

    Public Sub New()
        ' Gives every setting a known start: station "Dock 1", users "1234/5678 Prod", password
        ' "secret" stored hashed, font "Large", conveyor "ALWAYS" and audio "DRONE". The
        ' assertions below depend on these values, so this must run before Open.
        Station.Configure("127.0.0.1:1", 1, "Core")
        mForm = Open()
    End Sub

    Private Shared Function Open() As FrmOptions
        Dim f As New FrmOptions(False, Nothing)
        ' Show rather than ShowDialog, so no modal loop blocks the test and each button can be
        ' driven with PerformClick.
        f.Show()
        Return f
    End Function

    ''' <summary>The settings as the file beside the program now holds them.</summary>
    Private Shared Function Saved() As ApplicationConfiguration
        Dim config As New ApplicationConfiguration()
        ' Initialize reloads the settings into a fresh object, so tests can compare what was
        ' persisted with what App.Configuration holds in memory.
        config.Initialize()
        Return config
    End Function

    Private Function UserIds(f As FrmOptions) As String()
        Return f.ListUsrIDs.Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Public Sub MenuButtons_ShowTheirPanel_AndTitleIt()
        ' Each pair is a menu button and the tab it should bring to the front.
        For Each b In {(mForm.btnRFIDReader, mForm.tabRFIDReader), (mForm.btnSecurity, mForm.tabSecurity),
                       (mForm.btnStackLight, mForm.tabStackLight), (mForm.btnGeneral, mForm.tabGeneral)}
            b.Item1.PerformClick()
            Assert.Same(b.Item2, mForm.tbcPanels.SelectedTab)
            Assert.Equal(b.Item1.Text & " Options", mForm.lblOptionName.Text)
        Next
    End Sub

    <Fact>
    Public Sub Ok_StopsAtAnInvalidField_ShowingWhyAndItsPanel()
        ' Starting on the Security panel means that every failure below must switch to its own
        ' panel for the tab assertion to pass.
        mForm.btnSecurity.PerformClick()
        ' Each case gives the field to break, its bad value, the expected message and the panel
        ' that should be shown.
        For Each c In {(mForm.txtStationName, "", "Station name missing", mForm.tabGeneral),
                       (mForm.txtAnt2RFIDPower, "99", "Antenna 2 RFID Power not setup", mForm.tabRFIDReader),
                       (mForm.txtAudioTmr, "", "Drone timer not setup", mForm.tabStackLight)}
            ' The original text is restored after each case, so the next OK fails only on its own
            ' field and not on one left broken.
            Dim kept As String = c.Item1.Text
            c.Item1.Text = c.Item2
            mForm.btnOK.PerformClick()
            Assert.Equal(c.Item3, mDialogs.Messages.Last())
            Assert.Same(c.Item4, mForm.tbcPanels.SelectedTab)
            ' A failed OK leaves DialogResult unset, so the modeless form stays open, as the
            ' Visible check below confirms.
            Assert.NotEqual(DialogResult.OK, mForm.DialogResult)
            c.Item1.Text = kept
        Next
        Assert.Equal(3, mDialogs.Messages.Count)
        Assert.True(mForm.Visible)
        ' "Dock 1" is still the value from Station.Configure, which shows that none of the three
        ' refused OKs saved anything.
        Assert.Equal("Dock 1", App.Configuration.StationName)
    End Sub

    <Fact>
    Public Sub Ok_SavesTheFields_AndTheNextOpeningShowsThem()
        ' One field is changed on each panel so that saving is checked across all of them.
        mForm.txtStationName.Text = "Dock 9"
        mForm.cbFontSize.SelectedItem = "Extra Large"
        mForm.btnStackLight.PerformClick()
        mForm.btnBeep.Checked = True
        mForm.btnGeneral.PerformClick()
        mForm.btnConvPause.Checked = True
        mForm.btnSecurity.PerformClick()
        mForm.txtUsrID.Text = "42"
        mForm.btnAddUser.PerformClick()

        mForm.btnOK.PerformClick()
        Assert.Equal(DialogResult.OK, mForm.DialogResult)
        Assert.Empty(mDialogs.Messages)
        ' The same values must hold both in memory and in the file that Saved reloads.
        For Each config In {App.Configuration, Saved()}
            Assert.Equal("Dock 9", config.StationName)
            Assert.Equal("Extra Large", config.View_Font_Size)
            Assert.Equal("BEEP", config.G400AudioType)
            Assert.Equal("Pause", config.ConveyerType)
            ' The list is joined with "/": "1234", "5678 Prod" and the added "42" give "1234/5678
            ' Prod/42".
            Assert.Equal("1234/5678 Prod/42", config.UserIDs)
        Next

        ' This second dialog loads from the saved settings, and Using disposes it; mForm is
        ' disposed in Dispose.
        Using again As FrmOptions = Open()
            Assert.Equal("Dock 9", again.txtStationName.Text)
            Assert.Equal("Extra Large", again.cbFontSize.SelectedItem)
            Assert.True(again.btnBeep.Checked)
            Assert.False(again.btnDrone.Checked)
            Assert.False(again.btnConvAlways.Checked)
            Assert.True(again.btnConvPause.Checked)
            Assert.Equal({"1234", "5678 Prod", "42"}, UserIds(again))
        End Using
    End Sub

    <Fact>
    Public Sub UserIds_AddRefusesADuplicate_SaveReplacesTheSelection_RemoveNeedsOne()
        mForm.btnSecurity.PerformClick()
        mForm.txtUsrID.Text = "42"
        mForm.btnAddUser.PerformClick()
        ' The second click with the same id is refused and adds one message, so the list still
        ' holds a single "42".
        mForm.btnAddUser.PerformClick()
        Assert.Equal({"1234", "5678 Prod", "42"}, UserIds(mForm))
        Assert.Equal({"Employee ID already exists in the list."}, mDialogs.Messages)

        ' Save overwrites the selected entry in place: index 0 goes from "1234" to "43".
        mForm.ListUsrIDs.SelectedIndex = 0
        mForm.txtUsrID.Text = "43"
        mForm.btnSaveUsr.PerformClick()
        Assert.Equal({"43", "5678 Prod", "42"}, UserIds(mForm))

        mForm.ListUsrIDs.SelectedIndex = 1
        mForm.btnRemoveUsr.PerformClick()
        Assert.Equal({"43", "42"}, UserIds(mForm))
        ' With no selection, Remove only shows a message and the list keeps its two entries.
        mForm.ListUsrIDs.SelectedIndex = -1
        mForm.btnRemoveUsr.PerformClick()
        Assert.Equal("No user id selected.", mDialogs.Messages.Last())
        Assert.Equal(2, mForm.ListUsrIDs.Items.Count)
    End Sub

    <Fact>
    Public Sub NewPassword_NeedsTheCurrentOne_AndTwoMatchingEntries_ThenIsSavedAtOnce()
        mForm.btnSecurity.PerformClick()
        ' Fills the three password boxes and presses Set, as an operator would.
        Dim change = Sub(current As String, new1 As String, new2 As String)
                         mForm.txtCurrentPassword.Text = current
                         mForm.txtNewPassword1.Text = new1
                         mForm.txtNewPassword2.Text = new2
                         mForm.btnSetNewPassword.PerformClick()
                     End Sub
        ' This is the SHA-256 of "secret" that Station.Configure stored.
        Dim stored As String = App.Configuration.InstalledResourceCode
        change("guess", "new-pass", "new-pass")
        change("secret", "new-pass", "new-typo")
        Assert.Equal({"Invalid Credentials!", "Passwords do not match!"}, mDialogs.Messages)
        Assert.Equal(stored, App.Configuration.InstalledResourceCode)

        ' The change is written without pressing OK, both in memory and in the file, and it is
        ' stored as the hash of the new password.
        change("secret", "new-pass", "new-pass")
        Dim hash As String = RenleTro.Utility.Security.EncryptStringSHA256("new-pass")
        Assert.Equal(hash, App.Configuration.InstalledResourceCode)
        Assert.Equal(hash, Saved().InstalledResourceCode)
        Assert.Equal(2, mDialogs.Messages.Count)
        ' Success adds no message and clears the current-password box.
        Assert.Equal("", mForm.txtCurrentPassword.Text)
    End Sub

    <Fact>
    Public Sub VerboseLogging_SetsTheFileLogLevelAtOnce()
        ' A fresh marker keeps lines from earlier runs in the shared log file from matching.
        Dim marker As String = Guid.NewGuid().ToString()
        mForm.cbEnableVerboseLogging.Checked = True
        AppLogger.LogMsg(LogLevel.Debug, marker, "verbose")
        mForm.cbEnableVerboseLogging.Checked = False
        AppLogger.LogMsg(LogLevel.Debug, marker, "quiet")
        AppLogger.LogMsg(LogLevel.Info, marker, "info")
        ' Only the verbose-on Debug line and the Info line should appear; the Debug line logged
        ' after unchecking the box should not.
        Dim written As String = IO.File.ReadAllText(FileLogger.LogFile)
        Assert.Contains(marker & " verbose", written)
        Assert.DoesNotContain(marker & " quiet", written)
        Assert.Contains(marker & " info", written)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mForm.Dispose()
        mDialogs.Dispose()
    End Sub
End Class
