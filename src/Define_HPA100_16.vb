''' <summary>
''' Holds the process-wide state the rest of the program shares for one battery unit. This covers
''' live register buffers, per-unit copies for polling up to 16 units, calibration buffers, event
''' records, text-table settings and the three BigConfig objects that SetInitvalue creates. Every
''' member is Public in a Module, so any code can read or replace it and nothing here orders those
''' accesses. Array sizes are kept equal to the matching enum counts, so an enum value can index a
''' slot directly.
''' </summary>
Module Define_HPA100_16

    Public IFWriteContrPassword As Boolean
    Public ContrPassword As UShort
    Public ReadValueFlag As Boolean = False
    Public SoftPassword As UShort = 318
    Public InData() As UShort
    Public Tmr_Rxd_Flag As Boolean
    ''' <summary>
    ''' Sized 0..101, which is 102 words, the same as JianKong.总数, so each JianKong member indexes
    ''' its own slot.
    ''' </summary>
    Public RealTimeData(101) As UShort
    ''' <summary>
    ''' 30 words, one per JianKongBitData member (总数 = 30). The bits of a word are named by the
    ''' matching JianKong0 to JianKong13 enum where one exists.
    ''' </summary>
    Public BitData(29) As UShort
    ''' <summary>
    ''' 20 slots, equal to CompanyJZ.总数, so each calibration item is read or written at its
    ''' CompanyJZ value.
    ''' </summary>
    Public JZSJData(19) As UShort
    ''' <summary>
    ''' The first index, 0..15, picks one of 16 polled units, and PollingConnectd and the other
    ''' Polling arrays use the same unit index. The second index mirrors BitData.
    ''' </summary>
    Public BitDataPolling(15, 29) As UShort
    Public RealTimeDataPolling(15, 101) As UShort
    ''' <summary>
    ''' Two words per polled unit, indexed like the other Polling arrays.
    ''' </summary>
    Public RealModulePolling(15, 1) As UShort
    Public PollingConnectd(15) As Boolean
    Public WorkNum As Byte
    Public RemoteContorlFlag As Byte = 1
    Public ReadModdataCount As Integer
    Public ReadEventNum As Integer

    '校准数据
    Public JZDataBuf() As Long
    Public JZAddrDataBuf() As Long
    Public JZAddrUsed As Boolean

    ''' <summary>
    ''' Stays Nothing until SetInitvalue assigns it, so any use before that call meets a null
    ''' reference; the same holds for the two below.
    ''' </summary>
    Public BigConfig_Module As BigConfig
    Public BigConfig_Battery As BigConfig
    Public BigConfig_Protect As BigConfig


    Public Structure Curve
        Public Points() As Point
    End Structure
    Public DisCurve As Curve

    Public Structure _Config_string
        Public BMS制造商 As String
        Public BMS规格 As String
    End Structure
    Public IndataValue_Strings As _Config_string
    Public ModValue_Strings As _Config_string

    Public Const EventAddr As UInteger = 10000

    Public Structure _EventRecord
        Public EventType As String
        Public EventYear As String
        Public EventMonth As String
        Public EventDay As String
        Public EventHour As String
        Public EventMinute As String
        Public EventSecond As String
        Public EventWarn1 As String
        Public EventWarn2 As String
        Public EventProtect1 As String
        Public EventProtect2 As String
        Public EventFault1 As String
        Public EventVolt As String
        Public EventCurrent As String
        Public EventSOC As String
        Public EventSOH As String
        Public EventLeft As String
        Public EventTotal As String
        Public EventLoop As String
        Public EventMaxV As String
        Public EventMinV As String
        Public EventMaxNum As String
        Public EventMinNum As String
        Public EventMaxT As String
        Public EventMinT As String
        Public EventMaxTNum As String
        Public EventMinTNum As String
        Public EventV1 As String
        Public EventV2 As String
        Public EventV3 As String
        Public EventV4 As String
        Public EventV5 As String
        Public EventV6 As String
        Public EventV7 As String
        Public EventV8 As String
        Public EventV9 As String
        Public EventV10 As String
        Public EventV11 As String
        Public EventV12 As String
        Public EventV13 As String
        Public EventV14 As String
        Public EventV15 As String
        Public EventV16 As String
        Public EventTemp1 As String
        Public EventTemp2 As String
        Public EventTemp3 As String
        Public EventTemp4 As String
        Public EventMOSTemp As String
        Public EventETemp As String
    End Structure
    Public EventRecord() As _EventRecord

    ''' <summary>
    ''' Every member but Reserve is Shared, so it exists once no matter how many ZK values are made.
    ''' Reserve is the instance field a Visual Basic structure must declare to compile.
    ''' </summary>
    Structure ZK
        Public Shared WriteZiKuFlag As Boolean = True
        Public Shared ByteNum As String = ""

        Public Shared MenuString As String
        Public Shared StrWord As String
        Public Shared StrWordUcode As String
        Public Shared OtherStrWordUcode As String
        Public Shared OtherStrWord As String
        Public Shared OtherStrAscUcode As String
        Public Shared OtherStrAsc As String
        Public Shared LabelStrWord As String
        Public Shared LabelStrWordUcode As String

        Public Shared ZK_Num_HZ As Integer
        Public Shared ZK_Num_OHZ As Integer
        Public Shared ZK_Num_OASC As Integer
        Public Shared ZK_Num_Label As Integer


        Public Const Chinese_Addr As ULong = &H803C800
        Public Const Other_Addr As ULong = &H803E800

        Public Const MainotherString_Addr As ULong = &H8038000
        Public Const ChineseUcode_Addr As ULong = &H4E20        '5000*4


        Public Shared WStrWordUcodeFlag As Boolean
        Public Shared WriteChinese As Boolean
        Public Shared WriteOther As Boolean
        Public Shared WritingLang As Boolean
        Public Shared WritingZK As Boolean
        Public Shared WriteChineseFail As Boolean

        Public Shared LanguagePath As String
        Public Shared LanguageNameStr As String

        Public Reserve As Integer
    End Structure
End Module
