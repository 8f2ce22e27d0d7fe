Imports System.IO
Imports System.IO.Ports

''' <summary>
''' Shared state that every form reads and writes; one copy exists for the whole program.
''' </summary>
Module Module_VarDeclaration

#Region "Miscellaneous"
    Public Structure Parameter
        Dim Addr As String
        Dim ParaName As String
        Dim Desc As String
        Dim MemoryValue As String
        Dim DefaultValue As String
        Dim Exponent As Short
        Dim CanWrite As Short
        Dim Signed As Short
        Dim Style As Short
        Dim Min As String
        Dim Max As String
        Dim Common As String
        Dim Group As Short
    End Structure

    ''' <summary>
    ''' DriveType is a value type, so assigning Drive(i) to CurrentDrive copies its fields, and
    ''' later edits to one do not reach the other.
    ''' </summary>
    Public Structure DriveType
        Dim isActive As Boolean
        Dim isRunning As Boolean
        Dim Name As String
        Dim Address As Short
        Dim Desc As String
        Dim [Type] As String
        Dim Power As Single
        Dim lControl As Integer
        Dim lSetVal As Integer
        ''' <summary>
        ''' Status and Para stay Nothing until ReDim. Being arrays, a copied DriveType still points
        ''' at the same arrays as the original.
        ''' </summary>
        Dim Status() As Parameter   '20 Status bits Description
        Dim lReadVal As Integer
        Dim CommsIdx As String
        Dim baud As Integer                     'baud rate
        Dim Parity As System.IO.Ports.Parity    'parity: None, Odd, Even, Mark, Space
        Dim StopBits As System.IO.Ports.StopBits
        Dim Para(,) As Parameter
    End Structure
#End Region

    Public Const sAppName = "MIC V6.0 - Lanralor Inverter Control System"

    Public sFile As String      'File connect to Virtual Drive  
    Public sWorkPath As String  'Software Work Path
    Public UserLoginSucceeded As Boolean '=True: login succeeded, =False: logon failed or user has not login

    Public nCurrentMode As Short '0 - Console/Control Mode
    '1 - Parameter Mode
    Public nCurrentINV As Short 'Current LANRALOR Inverter

    Public onConsoling As Boolean   'Is performing Drive Status Flash - used for timer control
    Public onScoping As Boolean     'Perfoming Scope transfer using comms
    Public onLogicing As Boolean    'Performing Cell Logic transfer

    Public bTheFirstTime As Boolean 'Is First time to open KE screen, it will initalize the parameter structure from parameter file

    Public OFFLFile As String       'Offline data file, used for comms offline debug
    Public nLastErrorCode As Short
    Public bJustStartup As Boolean  'Just Start up the program

    'Number Of Group In Parameter of MIC V2.0
    '0,1,2,3,4,5,6,7,8,9,10,11,12,13,14,15,16,17
    Public Const nGroupCountOfKE300 As Short = 18
    Public Const nFuncCode As Short = 385

    'Max parameter number per group, 66 = 22 + 22 + 22
    Public Const nMaxParaPerGroup As Short = 66

    'File path of parameter definition for KE300,286 rows
    Public Const KE300ParaFile As String = "KE300_EN.par"

    'File path of parameter definition for KE600
    Public Const KE600ParaFile As String = "KE600_EN.par"
    Public Const KE300A01ParaFile As String = "KE300A01_EN.par"
    ' File path of parameter definition for KE300P V2.0
    Public Const KE300PParaFile As String = "KE300P_EN.par"

    'File path of parameter definition for KE400, 290 rows
    Public Const KE400ParaFile As String = "KE400B_EN.par"

    'UserManual of MIC
    Public Const KE300UserManualFile As String = "LANRALOR User's Manual.pdf"
    Public Const KE600UserManualFile As String = "LANRALOR User's Manual.pdf"

    'Help file of this program
    Public Const ProgramHelpFile As String = "MIC V6.0 User Guide.pdf"

    'Total Function Number
    Public nTotalFuncs As Integer
    ''' <summary>
    ''' Declared with upper bound 18, this array holds 19 entries, one more than the 18 groups
    ''' numbered 0 to 17.
    ''' </summary>
    Public KE300GroupName(nGroupCountOfKE300) As String 'Group Name Caption in Parameter bar.
    ''' <summary>
    ''' -1 lies outside the group range 0 to 17, so it cannot be taken for a real group.
    ''' </summary>
    Public nFuncCurrentGroup As Short = -1  'Current Group

#Region "COMMS"
    Public Const MaxNoRespond As Short = 10 'Max Retry

    'format string for Communication with MIC V4.0 ,max length=14
    Public SendCommand() As Byte
    Public SendCommandText As String
    Public ResponseOfWrite() As Byte

    'Read Message from LANRALOR Inverter
    Public ReadMessage() As Byte

    Public bCOMMNeedInit As Boolean ' Perform Init if true
    Public nNRC As Short    'Negative response code
    'Common Comms parameters, apply to all drives
    Public nCommPriority As Short

    ''' <summary>
    ''' WriteFuncToINV and WriteControlWord share the value 3, so neither ranks above the other.
    ''' </summary>
    Public Const nCommPriority_Idle As Short = 10
    Public Const nCommPriority_Timer As Short = 9
    Public Const nCommPriority_ReadFuncFromINV As Short = 6
    Public Const nCommPriority_ReadStopRunStatus As Short = 8
    Public Const nCommPriority_WriteFuncToINV As Short = 3
    Public Const nCommPriority_ReadCommsStatus As Short = 5
    Public Const nCommPriority_ReadDriveFunc As Short = 4
    Public Const nCommPriority_WriteControlWord As Short = 3

    ' current comms config, always match the currently selected drive

    Public CurrentCommsIdx As String
    Public CurrentBaud As Integer                    ' Baud rate

    ' Parity 0=None, 1=Odd, 2=Even, 3=Mark, 4=Space
    Public CurrentParity As System.IO.Ports.Parity
    Public CurrentStopBits As System.IO.Ports.StopBits

    ' Flag - Do not write to EEPROM, Indicates whether changes are written to Drive RAM only, without update
    ' to EEPROM. When True, Write Changes to Drive RAM-only

    Public WriteToRAM As Boolean
    ' No of drives attached to LANRALOR Inverter
    '
    Public DriveCount As Short


    Public VirtualDriveCount As Short


    ''' <summary>
    ''' Upper bound 247 gives 248 slots, indexes 0 to 247. VirtualDrive uses the same bounds.
    ''' </summary>
    Public Drive(247) As DriveType
    Public CurrentDrive As DriveType
    Public VirtualDrive(247) As DriveType

    Public CurrentStatusFlashDrive As DriveType  'Drive used to update Status bar
    Public CurrentControlDrive As DriveType     'Drive used for some control command
    Public CurrentDownloadDrive As DriveType   'Drive used for copying
    Public CurrentEditDrive As DriveType       'Drive used for copying

    Public SearchAddressFrom As Short
    Public SearchAddressTo As Short

    Public StatusItemsSelectedChanged As Boolean

    Public StatusFlashItemIdx As Short  'Drive Monitor - selected items for real-time monitoring

    Public MonitorAddress1 As Short     'Drive Monitor - Selected Drive address1for motor speed display on status bar.
    Public MonitorAddress2 As Short     'Drive Monitor - Selected Drive address2

    Public StatusFlashSpeed As Short = 7 'Default StatusFlash Speed is 7/7=1
    ' 1=full speed
    ' 7=Slowest

    Public StatusFlashEnabled As Boolean 'Whether Flash window is for this drive, False if not
    Public ControlDriveAddress As Short  'Drive address of drive to direct a control command to.
#End Region

    Public nCommIdleTime As Short = 50     'How often we poll the drive status word to get Temp Reference (used for the slider)
    Public nCommTimeOut As Short = 100      'Time allowed to wait for a response before we take away the Session BUSY status and free it up again for new sessions
    Public nCommReadDelay As Short = 30    'Time we wait after requesting data and trying to read it. Value dependent on baud rate.
    Public nRetryCount As Short = 3         'How often we repeat a request before moving on

    ''' <summary>
    ''' Starts True, so comms count as offline until something sets this to False.
    ''' </summary>
    Public IsOffline As Boolean = True

    ''' <summary>
    ''' These are Win32 SetWindowPos flags, and they combine with Or. SWP_NOMOVE Or SWP_NOSIZE = 3
    ''' changes only the z-order and keeps the window's position and size.
    ''' </summary>
    Public Const SWP_NOMOVE As Integer = 2
    Public Const SWP_NOSIZE As Integer = 1
    Public Const Flag As Boolean = True
    ''' <summary>
    ''' HWND_TOPMOST and HWND_NOTOPMOST are the insert-after values -1 and -2. HWND_TOP and
    ''' HWND_BOTTOM are 0 and 1.
    ''' </summary>
    Public Const HWND_TOPMOST As Short = -1
    Public Const HWND_NOTOPMOST As Short = -2
    Public Const HWND_TOP As Short = 0
    Public Const HWND_BOTTOM As Short = 1

    Public sOfflineFile As String

    Public nRPoint As Short
    Public ADDR As Byte
    Public lControl As Integer
    Public lStatus As Integer

    ' Status bit commands   32bit binayr values
    Public lSetVal As Integer
    Public lReadVal As Integer

End Module
