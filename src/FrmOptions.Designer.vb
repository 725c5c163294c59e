<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCurrentPassword As System.Windows.Forms.Label
    Friend WithEvents btnSetNewPassword As System.Windows.Forms.Button
    Friend WithEvents txtNewPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents lblNewPassword2 As System.Windows.Forms.Label
    Friend WithEvents txtNewPassword1 As System.Windows.Forms.TextBox
    Friend WithEvents lblNewPassword1 As System.Windows.Forms.Label
    Friend WithEvents txtCurrentPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUsrID As System.Windows.Forms.TextBox
    Friend WithEvents lblUsrID As System.Windows.Forms.Label
    Friend WithEvents btnSaveUsr As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkEnableEmailNotifications As System.Windows.Forms.CheckBox
    Friend WithEvents lblSMTPServerName As System.Windows.Forms.Label
    Friend WithEvents txtSMTPServerName As System.Windows.Forms.TextBox
    Friend WithEvents lblFromAdrs As System.Windows.Forms.Label
    Friend WithEvents lblSeparator As System.Windows.Forms.Label
    Friend WithEvents txtFromAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblToAddress As System.Windows.Forms.Label
    Friend WithEvents lblOptionName As System.Windows.Forms.Label
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents lblHostIPAdrs As System.Windows.Forms.Label
    Friend WithEvents txtCoreEndpointName As System.Windows.Forms.TextBox
    Friend WithEvents txtToAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents btnSendTestEmail As System.Windows.Forms.Button
    Friend WithEvents tabRFIDReader As System.Windows.Forms.TabPage
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents tabSecurity As System.Windows.Forms.TabPage
    Friend WithEvents tlpMenu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSecurity As System.Windows.Forms.Button
    Friend WithEvents btnRFIDReader As System.Windows.Forms.Button
    Friend WithEvents btnGeneral As System.Windows.Forms.Button
    Friend WithEvents tbcPanels As System.Windows.Forms.TabControl
    Friend WithEvents tabStackLight As System.Windows.Forms.TabPage
    Friend WithEvents tabEmailNotification As System.Windows.Forms.TabPage
    Friend WithEvents lblStationName As System.Windows.Forms.Label
    Friend WithEvents txtStationName As System.Windows.Forms.TextBox
    Friend WithEvents cbEnableVerboseLogging As System.Windows.Forms.CheckBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents txtReaderIP As System.Windows.Forms.TextBox
    Friend WithEvents lblIPAddress As System.Windows.Forms.Label
    Friend WithEvents txtAnt4RxSensitivity As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtAnt3RxSensitivity As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtAnt2RxSensitivity As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblSensitivityTitle As System.Windows.Forms.Label
    Friend WithEvents txtAnt1RxSensitivity As System.Windows.Forms.TextBox
    Friend WithEvents lblAnt1RG900PowerUoM As System.Windows.Forms.Label
    Friend WithEvents txtUserId4 As System.Windows.Forms.TextBox
    Friend WithEvents txtUserId3 As System.Windows.Forms.TextBox
    Friend WithEvents txtUserId2 As System.Windows.Forms.TextBox
    Friend WithEvents lblUserId As System.Windows.Forms.Label
    Friend WithEvents txtUserId1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAntenna4 As System.Windows.Forms.Label
    Friend WithEvents txtAnt4RFIDPower As System.Windows.Forms.TextBox
    Friend WithEvents lblAnt4RG900PowerUoM As System.Windows.Forms.Label
    Friend WithEvents lblAntenna3 As System.Windows.Forms.Label
    Friend WithEvents txtAnt3RFIDPower As System.Windows.Forms.TextBox
    Friend WithEvents lblAnt3RG900PowerUoM As System.Windows.Forms.Label
    Friend WithEvents lblAntenna2 As System.Windows.Forms.Label
    Friend WithEvents txtAnt2RFIDPower As System.Windows.Forms.TextBox
    Friend WithEvents lblAnt2RG900PowerUoM As System.Windows.Forms.Label
    Friend WithEvents lblAntenna1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblPowerTitle As System.Windows.Forms.Label
    Friend WithEvents txtAnt1RFIDPower As System.Windows.Forms.TextBox
    Friend WithEvents cbEnableAnt4 As System.Windows.Forms.CheckBox
    Friend WithEvents cbEnableAnt3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbEnableAnt2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbEnableAnt1 As System.Windows.Forms.CheckBox
    Friend WithEvents oskbOptions As RenleTro.OnScreenKeyboardButton
    Friend WithEvents lblVersion As Label
    Friend WithEvents lblRescanResetTimer As Label
    Friend WithEvents txtRescanResetTimer As TextBox
    Friend WithEvents lblDGVFontSize As Label
    Friend WithEvents cbFontSize As ComboBox
    Friend WithEvents btnStackLight As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents chkStackAudio As CheckBox
    Friend WithEvents chkStackLight As CheckBox
    Friend WithEvents txtAudioTmr As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btnDrone As RadioButton
    Friend WithEvents btnBeep As RadioButton
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txtStackLightIP As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents btnConvPause As RadioButton
    Friend WithEvents btnConvAlways As RadioButton
    Friend WithEvents Label13 As Label
    Friend WithEvents btnRemoveUsr As Button
    Friend WithEvents chkSupervisor As CheckBox
    Friend WithEvents ListUsrIDs As ListBox
    Friend WithEvents chkMsgToggle As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtCOMPort As TextBox
    Friend WithEvents btnAddUser As Button
    Friend WithEvents lblPauseSystemTimer As Label
    Friend WithEvents txtPauseSystemTimer As TextBox

    Private _hiddenTabPage As System.Windows.Forms.TabPage
    Private ReadOnly _llrpControl As LLRPControl
    Private ReadOnly _restrictedMode As Boolean
    Private ReadOnly _onScreenKeyboard As RenleTro.OnScreenKeyboardButton
    Private _formValidator As RenleTro.Windows.Forms.FormValidator
End Class
