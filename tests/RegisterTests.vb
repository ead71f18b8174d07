Imports HPA100_16
Imports Xunit

''' <summary>
''' The modules hold global state, so every test stays in this one class and xunit runs them one
''' at a time.
''' </summary>
Public Class RegisterTests

    ''' <summary>
    ''' Tests drive the shared blocks through SetInitvalue, string2Config and stringFromConfig,
    ''' checking block sizes, some defaults, and text packed two characters per register.
    ''' </summary>
    Private Const Start As Short = Config_Module.BMS制造商1

    Public Sub New()
        ' xunit builds a new instance for each test, so this resets the shared blocks before every
        ' test.
        SetInitvalue()
    End Sub

    <Fact>
    Public Sub SetInitvalueBuildsTheThreeBlocks()
        Assert.Equal(CUShort(2000), BigConfig_Module.Address)
        Assert.Equal(CUShort(2200), BigConfig_Battery.Address)
        Assert.Equal(CUShort(2300), BigConfig_Protect.Address)
        Assert.Equal(51, BigConfig_Module.ConfigList.Count)
        Assert.Equal(17, BigConfig_Battery.ConfigList.Count)
        Assert.Equal(66, BigConfig_Protect.ConfigList.Count)
        Assert.Equal(CUShort(1234), BigConfig_Module.ConfigList(Config_Module.密码).IndataValue)
        Assert.Equal(CUShort(65526), BigConfig_Protect.ConfigList(Config_Protect.环境低温告警).IndataValue)
        Assert.Equal(CUShort(65535), BigConfig_Protect.ConfigList(Config_Protect.充电低温保护恢复).ModValue)
    End Sub

    <Fact>
    Public Sub TextRoundTripsThroughRegisters()
        string2Config("ACME Power", BigConfig_Module, Start)
        ' The first character takes the low byte: "A" is &H41 and "C" is &H43.
        Assert.Equal(CUShort(&H4341), BigConfig_Module.ConfigList(Start).IndataValue)
        Assert.Equal("ACME Power", stringFromConfig(BigConfig_Module, Start))
        Assert.Equal(CUShort(0), BigConfig_Module.ConfigList(Config_Module.BMS规格1).IndataValue)
    End Sub

    <Fact>
    Public Sub TextEdgesKeepToTheirRegisters()
        ' With two registers, the odd third character "C" fills the low byte of the second
        ' register, leaving the high byte zero.
        string2Config("ABC", BigConfig_Module, Start, 2)
        Assert.Equal(CUShort(&H43), BigConfig_Module.ConfigList(Start + 1).IndataValue)
        Assert.Equal("ABC", stringFromConfig(BigConfig_Module, Start, 2))

        string2Config("ABCDEFGH", BigConfig_Module, Start, 2)
        ' Two registers hold four characters, so reading ten still yields only "ABCD".
        Assert.Equal("ABCD", stringFromConfig(BigConfig_Module, Start, 10))

        ' Nothing is expected to leave the registers unchanged.
        string2Config(Nothing, BigConfig_Module, Start, 2)
        Assert.Equal("ABCD", stringFromConfig(BigConfig_Module, Start, 2))

        string2Config("Z", BigConfig_Module, Start, 2)
        ' A single character clears the second register instead of leaving "CD".
        Assert.Equal(CUShort(0), BigConfig_Module.ConfigList(Start + 1).IndataValue)
        Assert.Equal("Z", stringFromConfig(BigConfig_Module, Start, 2))
    End Sub

    <Fact>
    Public Sub FromModValueReadsModValue()
        string2Config("IN", BigConfig_Module, Start, 1)
        BigConfig_Module.ConfigList(Start).ModValue = &H444F
        ' True reads ModValue, so &H444F gives "OD" while IndataValue still reads "IN".
        Assert.Equal("OD", stringFromConfig(BigConfig_Module, Start, 1, True))
        Assert.Equal("IN", stringFromConfig(BigConfig_Module, Start, 1))
    End Sub

End Class
