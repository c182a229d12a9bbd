''' <summary>
''' State shared by the forms, loaded from My.Settings by frmMain.LoadSettings, and the helpers
''' that place the tool windows and stamp the log.
''' </summary>
Module Main

    Public Enum WorkMode
        Normal = 0
        Master = 1
        Slave = 2
    End Enum

    ' ///////////////////////////////////
    ' settings in use
    Public nDisplayMode As Integer
    Public nWorkMode As Integer
    Public nCheckMode As Integer
    Public nEndMark As Integer
    Public nProtocolLength As Integer
    Public nInterval As Integer
    Public bSound As Boolean
    Public bRecordError As Boolean
    Public bRecordProtocol As Boolean
    Public bDelSpace As Boolean
    Public bCapitalize As Boolean
    Public bAsteriskHex As Boolean

    ' ///////////////////////////////////
    ' paths, table name and dial string
    Public strDataPath As String = ""
    Public strHelpPath As String = ""
    Public strProtocolsName As String = ""
    Public strDial As String = ""
    Public strIP_Phone As String = ""

    ' ///////////////////////////////////
    ' port event and test summary
    Public nEvent As Integer
    Public nRecordTotal As Integer
    Public nRecordRight As Integer
    Public nRecordError As Integer
    Public strStartTime As String = ""
    Public strEndTime As String = ""

    ' ---------------------------------------------------------------------
    ' a tool window opens beside the main window
    Public Function GetPoint() As Point
        Return New Point(frmMain.Right, frmMain.Top)
    End Function

    ' ---------------------------------------------------------------------
    ' folder of TestPort.exe, without a trailing separator
    Public Function GetAppPath() As String
        Return My.Application.Info.DirectoryPath
    End Function

    ' ---------------------------------------------------------------------
    ' time of day as a stamp of nLength characters, for example "[HH:mm:ss]" for 10
    Public Function GetTimeStamp(ByVal nLength As Integer) As String
        Return "[" & Now.ToString("HH:mm:ss.fff").Substring(0, nLength - 2) & "]"
    End Function

End Module
