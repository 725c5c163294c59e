Imports System.IO
Imports Westwind.Utilities.Configuration

''' <summary>
''' The station's settings, read from and written to an XML file beside the program.
''' </summary>
Public Class App
    ''' <summary>
    ''' Built once, when App's shared fields are first initialized, so every reader and the options
    ''' form's SaveConfig work on this one instance.
    ''' </summary>
    Public Shared ReadOnly Configuration As ApplicationConfiguration = CreateConfiguration()

    Private Shared Function CreateConfiguration() As ApplicationConfiguration
        Dim config As New ApplicationConfiguration()
        ' The property initializers below supply the defaults, and Initialize then loads the
        ' stored values through the provider from OnCreateDefaultProvider.
        config.Initialize()
        Return config
    End Function
End Class

Public Class ApplicationConfiguration
    Inherits AppConfiguration

    Public Property StationName As String = "Station 1"
    Public Property CoreEndPointName As String = "Core"
    Public Property COMPort As String = "COM1"
    Public Property RescanResetTmr As Integer = 10
    Public Property PauseSystemTimer As Integer = 5
    Public Property PauseSystem As Boolean = False
    Public Property MsgToggle As Boolean = True
    Public Property VerboseLoggingEnabled As Boolean = False
    Public Property View_Font_Size As String = "Large"
    ''' <summary>
    ''' SaveConfig writes only "ALWAYS" or "Pause", and the two differ in case.
    ''' </summary>
    Public Property ConveyerType As String = "ALWAYS"
    Public Property RedDotMode As Boolean = False
    ''' <summary>
    ''' SaveConfig joins the list entries with "/" and then trims the outer slashes, so the entries
    ''' "123/S" and "456" are stored as "123/S/456".
    ''' </summary>
    Public Property UserIDs As String = ""
    ''' <summary>
    ''' The default holds the hex SHA-256 text made by EncryptStringSHA256, computed again each time
    ''' an instance is built, not the plain text itself.
    ''' </summary>
    Public Property InstalledResourceCode As String = RenleTro.Utility.Security.EncryptStringSHA256("")

    Public Property Impinj_Reader_Address As String = "localhost"
    Public Property RFID_ReaderMode As String = "AutoSet"
    Public Property RFID_SearchMode As String = "Single_Target"
    Public Property RFID_Session As String = "Session1"
    Public Property RFID_ScanTime_Sec As Integer = 2
    Public Property Ant1Enabled As Boolean = True
    Public Property Ant2Enabled As Boolean = True
    Public Property Ant3Enabled As Boolean = True
    Public Property Ant4Enabled As Boolean = True
    ''' <summary>
    ''' Transmit power is kept as a Double, while the receive sensitivities below are Integers that
    ''' SaveConfig rounds from decimal text.
    ''' </summary>
    Public Property Ant1TxPower_dBm As Double = 30
    Public Property Ant2TxPower_dBm As Double = 30
    Public Property Ant3TxPower_dBm As Double = 30
    Public Property Ant4TxPower_dBm As Double = 30
    Public Property Ant1RxSens_dBm As Integer = -70
    Public Property Ant2RxSens_dBm As Integer = -70
    Public Property Ant3RxSens_dBm As Integer = -70
    Public Property Ant4RxSens_dBm As Integer = -70
    Public Property Ant1UserId As String = "Left Left Phone Cord Faces the Wall"
    Public Property Ant2UserId As String = "Left Left Phone Cord Faces the Wall"
    Public Property Ant3UserId As String = "Left Left Phone Cord Faces the Wall"
    Public Property Ant4UserId As String = "Left Left Phone Cord Faces the Wall"

    Public Property UserG400 As Boolean = True
    Public Property UseAudio As Boolean = True
    Public Property G400IPAddress As String = "localhost"
    Public Property G400IPPort As Integer = 5000
    ''' <summary>
    ''' SaveConfig writes only "BEEP" or "DRONE".
    ''' </summary>
    Public Property G400AudioType As String = "DRONE"
    Public Property G400BeepTmr As Integer = 10

    Public Property Bounds As Rectangle
    Public Property WindowState As FormWindowState = FormWindowState.Normal
    Public Property Previous_Time_Interval As Date

    ''' <summary>
    ''' The sectionName and configData arguments are ignored, and the file path is built from
    ''' BaseDirectory, so the settings file stays beside the program whatever the working directory
    ''' is.
    ''' </summary>
    Protected Overrides Function OnCreateDefaultProvider(sectionName As String, configData As Object) As IConfigurationProvider
        Return New XmlFileConfigurationProvider(Of ApplicationConfiguration) With {
            .XmlConfigurationFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "StationSettings.xml")}
    End Function
End Class
