''' <summary>The password asked before the options, from the main window's menu.</summary>
Public Class PasswordTests

    <Fact>
    Public Sub RightPassword_OpensTheOptions_AndReadsResumeAfterThem()
        Using s As New Station()
            ' Online waits until Core reports ONLINE and the reader is Running, so the menu and
            ' the read below act on a live station.
            Assert.True(s.Online())
            Dim opened As Integer = 0
            s.Dialogs.Password = "secret"
            ' Options is opened only after a correct password, and this handler cancels it at
            ' once.
            s.Dialogs.OnOptions = Sub(f)
                                      opened += 1
                                      f.btnCancel.PerformClick()
                                  End Sub
            s.Form.mnuOptions.PerformClick()
            Assert.Equal(1, opened)
            Assert.Empty(s.Dialogs.Messages)

            ' The sign-off is answered with OperatorId, and tag 1001 belongs to run R1 in the Core
            ' file, so a green row shows reads still work.
            s.StartRun("R1")
            s.Read(1, Station.VTag(1001))
            Assert.True(WaitFor(Function() s.Rows().Any(Function(r) r.DefaultCellStyle.BackColor = Color.LightGreen)))
        End Using
    End Sub

    <Fact>
    Public Sub WrongPassword_IsRefused_AndCancelling_OpensNothing()
        Using s As New Station()
            Assert.True(s.Online())
            Dim opened As Boolean = False
            s.Dialogs.OnOptions = Sub(f)
                                      opened = True
                                      f.btnCancel.PerformClick()
                                  End Sub
            s.Dialogs.Password = "guess"
            s.Form.mnuOptions.PerformClick()
            ' The wrong password is refused with a message, and the options never open.
            Assert.Equal({"Invalid Password"}, s.Dialogs.Messages)

            ' Nothing makes the answerer cancel the password dialog, which adds no message.
            s.Dialogs.Password = Nothing
            s.Form.mnuOptions.PerformClick()
            Assert.Single(s.Dialogs.Messages)
            Assert.False(opened)
        End Using
    End Sub

End Class
