''' <summary>
''' Sets the default values of the module, battery and protection settings blocks and then wraps
''' each block in a BigConfig with its base address and member count. Each array is sized to its
''' enum's 总数 (51, 17 and 66 words), so a Config_Module, Config_Battery or Config_Protect value
''' indexes its default directly. SetInitvalue assigns the three BigConfig globals, so it must run
''' before they are used.
''' </summary>
Module InitValue_HPA100_16

    'Config Power
    Public InitValue_Config_Module(50) As UShort
    Public InitValue_Config_Battery(16) As UShort
    Public InitValue_Config_Protect(65) As UShort


    '预设值
    Public Sub SetInitvalue()
        ' Slot 0 is the 密码 word. Slots 7 to 9 and 27 to 46, the BMS制造商 and BMS规格 words, are never
        ' assigned and keep the UShort default of 0.
        InitValue_Config_Module(0) = 1234
        InitValue_Config_Module(1) = 0
        InitValue_Config_Module(2) = 0
        InitValue_Config_Module(3) = 0
        InitValue_Config_Module(4) = 0
        InitValue_Config_Module(5) = 0
        InitValue_Config_Module(6) = 0
        InitValue_Config_Module(10) = 1
        InitValue_Config_Module(11) = 0
        InitValue_Config_Module(12) = 1
        InitValue_Config_Module(13) = 0
        InitValue_Config_Module(14) = 2
        InitValue_Config_Module(15) = 1
        InitValue_Config_Module(16) = 0
        InitValue_Config_Module(48) = 15
        InitValue_Config_Module(17) = 100
        InitValue_Config_Module(18) = 0
        InitValue_Config_Module(19) = 0
        InitValue_Config_Module(20) = 0
        InitValue_Config_Module(21) = 0
        InitValue_Config_Module(23) = 0
        InitValue_Config_Module(22) = 0
        InitValue_Config_Module(25) = 0
        InitValue_Config_Module(24) = 0
        InitValue_Config_Module(26) = 0
        InitValue_Config_Module(47) = 1
        ' This overwrites the 15 written to slot 48 (模块地址) above, so the value handed to BigConfig
        ' is 1.
        InitValue_Config_Module(48) = 1
        InitValue_Config_Module(49) = 1
        InitValue_Config_Module(50) = 0


        'Config Battery

        InitValue_Config_Battery(0) = 1000    '系统标称容量
        InitValue_Config_Battery(1) = 1000    '系统总容量
        InitValue_Config_Battery(2) = 1000    '额定充电电流
        InitValue_Config_Battery(3) = 1000    '额定放电电流
        InitValue_Config_Battery(4) = 3450
        InitValue_Config_Battery(5) = 50
        InitValue_Config_Battery(6) = 2500
        InitValue_Config_Battery(7) = 5
        InitValue_Config_Battery(8) = 576
        InitValue_Config_Battery(9) = 2000
        InitValue_Config_Battery(10) = 95
        InitValue_Config_Battery(11) = 1000
        InitValue_Config_Battery(12) = 0     '间歇式充电SOC
        InitValue_Config_Battery(13) = 1
        InitValue_Config_Battery(14) = 10
        InitValue_Config_Battery(15) = 60
        InitValue_Config_Battery(16) = 0     '限流控制

        'Config Protect
        InitValue_Config_Protect(0) = 1
        ' Each protection group opens with an enable word (slot 0 above is 1) and then its
        ' thresholds. For cell over-voltage, in the enum's 1mV unit, the alarm is 3550, protection
        ' 3650 and return 3450.
        InitValue_Config_Protect(1) = 3550
        InitValue_Config_Protect(2) = 3650
        InitValue_Config_Protect(3) = 3450
        InitValue_Config_Protect(4) = 30
        InitValue_Config_Protect(5) = 90
        InitValue_Config_Protect(6) = 10
        InitValue_Config_Protect(7) = 1
        ' Pack over-voltage in 0.1V steps: 560 is a 56.0 V alarm, 576 is 57.6 V protection and 544
        ' is 54.4 V recovery.
        InitValue_Config_Protect(8) = 560
        InitValue_Config_Protect(9) = 576
        InitValue_Config_Protect(10) = 544
        InitValue_Config_Protect(11) = 30
        InitValue_Config_Protect(12) = 90
        InitValue_Config_Protect(13) = 10
        InitValue_Config_Protect(14) = 1
        ' Cell under-voltage: alarm 2700, protection 2600, recovery 2950, so recovery sits above
        ' both trip points.
        InitValue_Config_Protect(15) = 2700
        InitValue_Config_Protect(16) = 2600
        InitValue_Config_Protect(17) = 2950
        InitValue_Config_Protect(18) = 10
        InitValue_Config_Protect(19) = 1
        ' Pack under-voltage in 0.1V steps: 44.0 V alarm, 42.4 V protection, 48.0 V recovery.
        InitValue_Config_Protect(20) = 440
        InitValue_Config_Protect(21) = 424
        InitValue_Config_Protect(22) = 480
        InitValue_Config_Protect(23) = 20
        InitValue_Config_Protect(24) = 1
        ' Charge over-current in 0.1A steps: 1025 is a 102.5 A alarm and the next slot is 105.0 A
        ' protection.
        InitValue_Config_Protect(25) = 1025
        InitValue_Config_Protect(26) = 1050
        InitValue_Config_Protect(27) = 20
        InitValue_Config_Protect(28) = 10
        InitValue_Config_Protect(29) = 1
        InitValue_Config_Protect(30) = 1025
        InitValue_Config_Protect(31) = 1050
        InitValue_Config_Protect(32) = 1
        InitValue_Config_Protect(33) = 1125
        InitValue_Config_Protect(34) = 1
        InitValue_Config_Protect(35) = 10
        ' Slot 36, 短路保护延时, counts 1 ms steps, so the delay is 300 ms.
        InitValue_Config_Protect(36) = 300
        InitValue_Config_Protect(37) = 1
        ' MOS temperature in whole degrees: alarm 95, protection 115, recovery 85.
        InitValue_Config_Protect(38) = 95
        InitValue_Config_Protect(39) = 115
        InitValue_Config_Protect(40) = 85
        InitValue_Config_Protect(41) = 1
        ' A UShort cannot take a negative constant directly. Negative temperature limits therefore
        ' go through SharedFun.Cuint16 before landing in the slot.
        InitValue_Config_Protect(42) = NorleNix.SharedFun.Cuint16(-10)
        InitValue_Config_Protect(43) = NorleNix.SharedFun.Cuint16(-20)
        InitValue_Config_Protect(44) = 0
        InitValue_Config_Protect(45) = 1
        InitValue_Config_Protect(46) = 60
        InitValue_Config_Protect(47) = 70
        InitValue_Config_Protect(48) = 50
        InitValue_Config_Protect(49) = 1
        InitValue_Config_Protect(50) = 50
        InitValue_Config_Protect(51) = 65
        InitValue_Config_Protect(52) = 55
        InitValue_Config_Protect(53) = 1
        InitValue_Config_Protect(54) = 0
        ' Charge low temperature: alarm 0, protection -10, recovery -1.
        InitValue_Config_Protect(55) = NorleNix.SharedFun.Cuint16(-10)
        InitValue_Config_Protect(56) = NorleNix.SharedFun.Cuint16(-1)
        InitValue_Config_Protect(57) = 1
        InitValue_Config_Protect(58) = 50
        InitValue_Config_Protect(59) = 65
        InitValue_Config_Protect(60) = 60
        InitValue_Config_Protect(61) = 1
        InitValue_Config_Protect(62) = 0
        ' Discharge low temperature: protection -20, recovery -10, with the alarm at 0 in slot 62.
        InitValue_Config_Protect(63) = NorleNix.SharedFun.Cuint16(-20)
        InitValue_Config_Protect(64) = NorleNix.SharedFun.Cuint16(-10)
        InitValue_Config_Protect(65) = 5

        ' Runs last so every slot holds its final value when the arrays are passed on. The count
        ' argument equals each array's length (51, 17, 66), and the base addresses are 2000, 2200
        ' and 2300. Calling SetInitvalue again replaces all three objects.
        BigConfig_Module = New BigConfig(InitValue_Config_Module, Addr_Config_Module, Config_Module.总数, "Module", "Config_Module")
        BigConfig_Battery = New BigConfig(InitValue_Config_Battery, Addr_Config_Battery, Config_Battery.总数, "Battery", "Config_Battery")
        BigConfig_Protect = New BigConfig(InitValue_Config_Protect, Addr_Config_Protect, Config_Protect.总数, "Protect", "Config_Protect")

    End Sub


End Module
