' Reads a bracelet ID from an RC522 reader on a serial port and accepts or rejects it against the
' configured user ID list. The constructor opens the port and hooks DataReceived. The handler
' moves itself onto the UI thread, drains the port, pulls the START segment out of the received
' text and writes its digits into txtID. That assignment fires txtID_TextChanged, which sets
' DialogResult OK and closes the form on a match, or shows a message and clears the box on a miss.
' The readInProgress flag is shared by both handlers, so a new scan is ignored until the current
' check ends.
Imports RenleTro.Windows.Forms
Imports System.Text.RegularExpressions
Imports RenleTro.CabineTrack.Syritec.Core
Imports RenleTro.Logger
Imports System.IO.Ports
Imports System.Threading
Public Class FrmSignOff
    ''' <summary>
    ''' When this is "Prod", only user entries carrying the Prod marker are accepted; any other
    ''' value accepts every listed ID.
    ''' </summary>
    Dim passType As String
#Region "RC522 RFID Stuff With Serial Port"
    Dim RC522 As SerialPort
    ''' <summary>
    ''' Set when a read starts and cleared once an ID has been checked or the read gave none, so
    ''' DataReceived events in between are ignored.
    ''' </summary>
    Dim readInProgress As Boolean = False
    ''' <summary>
    ''' SerialPort raises DataReceived on a worker thread. The first call re-posts itself through
    ''' BeginInvoke, so the reading and the txtID update run on the UI thread.
    ''' </summary>
    Private Sub sp_DataReceivedEventHandler(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)

        Dim block As String = ""
        ' Stays True while the reader keeps sending. It is cleared once a 200 ms pause ends with
        ' no new bytes.
        Dim checkAgain As Boolean = True
        If Me.InvokeRequired Then
            Me.BeginInvoke(New SerialDataReceivedEventHandler(AddressOf sp_DataReceivedEventHandler), New Object() {sender, e})
        Else
            Dim strBuffer As String = ""
            Try
                If readInProgress = False Then
                    readInProgress = True
                    If RC522.IsOpen Then

                        'Loop until no more data is left in the RFID reader.
                        While checkAgain
                            Dim bytes As Integer = RC522.BytesToRead
                            Dim comBuffer(bytes - 1) As Byte
                            RC522.Read(comBuffer, 0, bytes)

                            ' Hex text is turned back into characters, so each byte becomes the
                            ' character with that code. For example, the bytes 53 54 become "5354"
                            ' and then "ST". Characters build up in block across loop passes.
                            strBuffer = ByteArrayToString(comBuffer)
                            For i As Integer = 0 To strBuffer.Length - 1 Step 2
                                Dim hexPair As String = strBuffer.Substring(i, 2)
                                block = block & Convert.ToChar(Convert.ToUInt32(hexPair, 16)).ToString()
                            Next
                            ' From a line that holds both markers, block keeps the text from START
                            ' up to, but not including, END. For example, "START1234END" gives
                            ' "START1234". The digit filter below then leaves "1234".
                            For Each substr In block.Split(vbCrLf)
                                If substr.Contains("START") And substr.Contains("END") Then
                                    block = substr.Substring(substr.IndexOf("START"), substr.IndexOf("END") - substr.IndexOf("START"))
                                End If
                            Next
                            ' Gives the reader time to send the rest of its message. This wait
                            ' runs on the UI thread.
                            Thread.Sleep(200)
                            If RC522.BytesToRead = 0 Then
                                checkAgain = False
                            End If
                        End While
                        'Set the text box to the current reading from the reader.
                        txtID.Text = Regex.Replace(block, "[^0-9]", "")
                        ' A reading with no digits starts no check, so the next scan is let in here.
                        If txtID.Text = "" Then readInProgress = False

                    End If

                End If
            Catch ex As Exception
                AppLogger.LogMsg(LogLevel.Error, "FrmSignOff - bracelet read failed", ex)
                readInProgress = False
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Produces uppercase hex with no separators. For example, {&amp;H53, &amp;H54} gives "5354".
    ''' </summary>
    Public Function ByteArrayToString(ByVal ba As Byte()) As String
        Return BitConverter.ToString(ba).Replace("-", "")
    End Function
#End Region
    ''' <summary>
    ''' Opens the RC522 bracelet reader on the configured COM port. A port that can't be opened is logged
    ''' and the dialog still shows, so it can be cancelled.
    ''' </summary>
    Public Sub New(ByVal passType As String)
        InitializeComponent()
        Me.passType = passType
        ' The handler is attached before Open, so data that arrives right after opening is still
        ' caught.
        RC522 = New SerialPort(App.Configuration.COMPort)
        AddHandler RC522.DataReceived, AddressOf sp_DataReceivedEventHandler
        Try
            RC522.Open()
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "FrmSignOff - cannot open the bracelet reader on " & App.Configuration.COMPort, ex)
        End Try
    End Sub
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
    End Sub
    'Close the Serial Port resource when the form is closed.
    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        MyBase.OnFormClosed(e)
        ' The handler is detached before the port is closed, so no late event reaches a form that
        ' has been disposed.
        RemoveHandler RC522.DataReceived, AddressOf sp_DataReceivedEventHandler
        If RC522 IsNot Nothing Then RC522.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The empty check matters because this method clears txtID itself, and that raises this event
    ''' again.
    ''' </summary>
    Private Sub txtID_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtID.TextChanged
        If txtID.Text = "" Then Exit Sub
        Try
            Dim correctID As Boolean = False
            Dim hasAccess As Boolean = False
            ' Entries are separated by "/". An entry containing "Prod" loses that marker and
            ' grants access. For example, "1111/2222 Prod" lets a Prod pass accept only 2222,
            ' while any other pass accepts both.
            Dim userIDList As List(Of String) = App.Configuration.UserIDs.Split("/").ToList()
            For Each ID In userIDList
                If ID.Contains("Prod") Then
                    hasAccess = True
                    ID = ID.Substring(0, ID.IndexOf("Prod")).Trim(" "c)
                End If
                If passType = "Prod" Then
                    If ID = txtID.Text And hasAccess Then
                        correctID = True
                    End If
                Else
                    If ID = txtID.Text Then
                        correctID = True
                    End If
                End If
                ' Reset for each entry so one entry's Prod marker does not carry over to the next.
                hasAccess = False
            Next
            If correctID = True Then
                DialogResult = Windows.Forms.DialogResult.OK
                readInProgress = False
                Me.Close()
            Else
                If passType = "Prod" Then
                    BigMessageBox.Show(txtID.Text & "- Does not have proper access level.", "Incorrect user Bracelet!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
                Else
                    BigMessageBox.Show(txtID.Text & "- Is not currently authorized to sign into this station.", "Incorrect user Bracelet!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
                End If
                ' Clearing the box re-enters this handler, which exits at the empty check. The
                ' reader is then released for the next scan.
                txtID.Text = ""
                readInProgress = False
            End If
        Catch ex As Exception
            BigMessageBox.Show("There was an error in the user ID block! Please contact your system administrator!", "Incorrect user Bracelet!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            txtID.Text = ""
            readInProgress = False
            AppLogger.LogMsg(LogLevel.developer, "KEEP AN EYE ON THIS!", ex)
        End Try
    End Sub
End Class
