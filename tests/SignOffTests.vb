''' <summary>
''' The bracelet sign-off, shown modally. The serial read can't run under Mono, so the test puts
''' the id in txtID as the reader's handler does, once the dialog is up.
''' </summary>
Public Class SignOffTests
    Implements IDisposable

    ' An empty id leaves the sign-off to the test; the answerer still closes the message boxes.
    Private ReadOnly mDialogs As New DialogAnswerer With {.SignOffId = ""}
    Private mOpenAfterScan As Boolean

    Public Sub New()
        App.Configuration.COMPort = "COM99"
        App.Configuration.UserIDs = "1234/5678 Prod"
    End Sub

    ''' <summary>Shows the dialog, scans the id (Nothing scans none) and cancels it if it is still open.</summary>
    Private Function SignOff(passType As String, id As String) As DialogResult
        Using f As New FrmSignOff(passType)
            AddHandler f.Shown, Sub()
                                    If id IsNot Nothing Then f.txtID.Text = id
                                    mOpenAfterScan = f.Visible
                                    If f.Visible Then f.btnCancel.PerformClick()
                                End Sub
            Return f.ShowDialog()
        End Using
    End Function

    <Fact>
    Public Sub ListedId_SignsOff_AndProdNeedsAProdEntry()
        Assert.Equal(DialogResult.OK, SignOff("tech", "1234"))
        Assert.Equal(DialogResult.OK, SignOff("Prod", "5678"))
        Assert.Empty(mDialogs.Messages)

        Assert.Equal(DialogResult.Cancel, SignOff("Prod", "1234"))
        Assert.True(mOpenAfterScan)
        Assert.Contains("Does not have proper access level", Assert.Single(mDialogs.Messages))
    End Sub

    <Fact>
    Public Sub UnknownId_IsRefused_AndCancelClosesTheDialog()
        Assert.Equal(DialogResult.Cancel, SignOff("tech", "9999"))
        Assert.True(mOpenAfterScan)
        Assert.Contains("Is not currently authorized", Assert.Single(mDialogs.Messages))

        Assert.Equal(DialogResult.Cancel, SignOff("tech", Nothing))
        Assert.Single(mDialogs.Messages)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mDialogs.Dispose()
    End Sub
End Class
