''' <summary>
''' Enum members take implicit values from 0, so each ordinal doubles as an array index or bit
''' position. Inserting, removing or reordering a member shifts every member after it, including 总数.
''' </summary>
Module Mod_Enum_HPA100_16

    '远程控制地址
    Public JianKongAddr As UShort = 100
    Public MonitorAddr As UShort = 130

    ''事件记录
    Public Const Addr_05Info As UInteger = &H3A98


    ''' <summary>
    ''' The gaps keep the blocks apart. Module's 51 slots counted from 2000 end at 2050, and
    ''' Battery's 17 from 2200 end at 2216, so growing a block past the next base would run into it.
    ''' </summary>
    Public Addr_Config_Module As UShort = 2000
    Public Addr_Config_Battery As UShort = 2200
    Public Addr_Config_Protect As UShort = 2300


    ''' <summary>
    ''' CompanyJZ has 20 entries, matching the 20 slots of JZSJData.
    ''' </summary>
    Public CompanyJZAddr As UShort = 9000

    ''' <summary>
    ''' One entry per 16-bit status word. 总数 is 30, the length of BitData and of the second
    ''' dimension of BitDataPolling. Words 0 to 13 have their bit layouts in the enum types named
    ''' after them.
    ''' </summary>
    Public Enum JianKongBitData
        JianKong0
        JianKong1
        JianKong2
        JianKong3
        JianKong4
        JianKong5
        JianKong6
        JianKong7
        JianKong8
        JianKong9
        JianKong10
        JianKong11
        JianKong12
        JianKong13
        JianKong14
        JianKong15
        JianKong16
        JianKong17
        JianKong18
        JianKong19
        JianKong20
        JianKong21
        JianKong22
        JianKong23
        JianKong24
        JianKong25
        JianKong26
        JianKong27
        JianKong28
        JianKong29
        总数
    End Enum

    ''' <summary>
    ''' Ordinals run 0 to 19 and differ from the numbers after the members, so 电流大量程零点修正 is ordinal
    ''' 1. The 保留 entries hold the other items at their positions.
    ''' </summary>
    Enum CompanyJZ
        保留0
        电流大量程零点修正    '32
        电流大量程线性校准    '33
        保留3
        保留4
        保留5
        保留6
        NTC温度传感器1上拉电阻校准    '39
        保留8
        NTC温度传感器2上拉电阻校准    '41
        保留10
        NTC温度传感器3上拉电阻校准    '43
        保留12
        NTC温度传感器4上拉电阻校准    '45
        保留14
        MOS温度传感器上拉电阻校准    '47
        保留16
        环境温度传感器上拉电阻校准    '49
        保留18
        百分之五十SOC对应单体开路电压    '51
        总数
    End Enum

    ''' <summary>
    ''' Each member is a bit position from 0 to 15 in its word. 保留 members hold positions, so
    ''' deleting one moves every later bit.
    ''' </summary>
    Public Enum JianKong0
        电池系统故障报警
        告警
        保护
        故障
        保留4
        保留5
        保留6
        保留7
        放电
        充电
        静置
        保留11
        保留12
        保留13
        保留14
        保留15
    End Enum

    ''' <summary>
    ''' Bits 0 to 13 are in use and 14 and 15 are reserved.
    ''' </summary>
    Public Enum JianKong1
        单体过压
        单体欠压
        总体过压
        总体欠压
        充电过流
        放电过流
        充电过温
        放电过温
        充电低温
        放电低温
        环境过温
        环境低温
        MOS过温
        电量低
        保留14
        保留15
    End Enum

    Public Enum JianKong2
        保留0
        保留1
        保留2
        保留3
        保留4
        保留5
        保留6
        保留7
        保留8
        保留9
        保留10
        保留11
        保留12
        保留13
        保留14
        保留15
    End Enum

    Public Enum JianKong3
        保留0
        保留1
        保留2
        保留3
        保留4
        保留5
        保留6
        保留7
        保留8
        保留9
        保留10
        保留11
        保留12
        保留13
        保留14
        保留15
    End Enum

    ''' <summary>
    ''' Positions 0 to 5 match JianKong1, but 短路, 充电器高压 and 充电器反接 take 6 to 8. That puts the
    ''' temperature bits three places higher and MOS过温 ahead of the environment bits, so the two
    ''' words cannot share one bit table.
    ''' </summary>
    Public Enum JianKong4
        单体过压
        单体欠压
        总体过压
        总体欠压
        充电过流
        放电过流
        短路
        充电器高压
        充电器反接
        充电过温
        放电过温
        充电低温
        放电低温
        MOS过温
        环境过温
        环境低温
    End Enum

    Public Enum JianKong5
        保留0
        保留1
        保留2
        保留3
        保留4
        保留5
        保留6
        保留7
        保留8
        保留9
        保留10
        保留11
        保留12
        保留13
        保留14
        保留15
    End Enum

    Public Enum JianKong6
        保留0
        保留1
        保留2
        保留3
        保留4
        保留5
        保留6
        保留7
        保留8
        保留9
        保留10
        保留11
        保留12
        保留13
        保留14
        保留15
    End Enum

    ''' <summary>
    ''' Fault bits occupy 0 to 7 and positions 8 to 15 are reserved.
    ''' </summary>
    Public Enum JianKong7
        充电MOS故障
        放电MOS故障
        NTC故障
        电芯故障
        电流采样故障
        限流电路故障
        MOS管温度故障
        环境温度传感器故障
        保留8
        保留9
        保留10
        保留11
        保留12
        保留13
        保留14
        保留15
    End Enum

    Public Enum JianKong8
        过流信号
        放电MOS导通信号
        充电MOS导通信号
        加热状态
        充电器连接信号
        充电机反接信号
        负载连接信号
        保留7
        保留8
        保留9
        保留10
        保留11
        保留12
        保留13
        保留14
        保留15
    End Enum

    Public Enum JianKong9
        主供电输出
        保留1
        预充MOS输出
        CHGMOS输出
        DSGMOS输出
        限流电路MOS输出
        限流电路供电输出
        限流电路限流值选择
        加热MOS输出
        加热异常断开MOS输出
        保留10
        保留11
        保留12
        保留13
        保留14
        保留15
    End Enum

    ''' <summary>
    ''' Switch positions 1 to 4 are bits 0 to 3 and the programmable inputs are bits 8 and 9, with 4
    ''' to 7 reserved between them.
    ''' </summary>
    Public Enum JianKong10
        拨码开关位置1状态
        拨码开关位置2状态
        拨码开关位置3状态
        拨码开关位置4状态
        保留4
        保留5
        保留6
        保留7
        可编程输入口1状态
        可编程输入口2状态
        保留10
        保留11
        保留12
        保留13
        保留14
        保留15
    End Enum

    Public Enum JianKong11
        可编程输出口1状态
        可编程输出口2状态
        可编程输出口3状态
        可编程输出口4状态
        保留4
        保留5
        保留6
        保留7
        保留8
        保留9
        保留10
        保留11
        保留12
        保留13
        保留14
        保留15
    End Enum

    ''' <summary>
    ''' Bit n is the balancing flag of cell n+1. JianKong13 continues with cells 17 to 32 at bits 0
    ''' to 15.
    ''' </summary>
    Public Enum JianKong12
        单体1均衡状态
        单体2均衡状态
        单体3均衡状态
        单体4均衡状态
        单体5均衡状态
        单体6均衡状态
        单体7均衡状态
        单体8均衡状态
        单体9均衡状态
        单体10均衡状态
        单体11均衡状态
        单体12均衡状态
        单体13均衡状态
        单体14均衡状态
        单体15均衡状态
        单体16均衡状态
    End Enum

    Public Enum JianKong13
        单体17均衡状态
        单体18均衡状态
        单体19均衡状态
        单体20均衡状态
        单体21均衡状态
        单体22均衡状态
        单体23均衡状态
        单体24均衡状态
        单体25均衡状态
        单体26均衡状态
        单体27均衡状态
        单体28均衡状态
        单体29均衡状态
        单体30均衡状态
        单体31均衡状态
        单体32均衡状态
    End Enum

    ''' <summary>
    ''' 总数 is 51 and must equal the length of InitValue_Config_Module. 预充使能 and 加热模式 are ordinals 49
    ''' and 50.
    ''' </summary>
    Public Enum Config_Module 'ushort
        密码                        'ui16
        RS485_1通信波特率           'uint16
        RS485_1通信停止位           'ui16
        RS485_1奇偶校验位           'ui16
        级联RS485通信波特率         'uint16
        级联RS485通信停止位         'ui16
        级联RS485奇偶校验位         'ui16
        RS232通信波特率             'uint16
        RS232通信停止位             'ui16
        RS232奇偶验位               'ui16
        CAN通信波特率               'uint16
        开关量输出口1有效类型       'uint16
        开关量输出口1设置
        开关量输出口2有效类型       'uint16
        开关量输出口2设置
        蜂鸣器静音                  'uint16
        逆变器型号                  'uint16
        霍尔电流传感器量程          'uint16
        开关量输出口3有效类型       'uint16
        开关量输出口3设置           'uint16
        开关量输出口4有效类型       'uint16
        开关量输出口4设置           'uint16
        可编程输入口1设置           'uint16
        可编程输入口1有效类型       'uint16
        可编程输入口2设置           'uint16
        可编程输入口2有效类型       'uint16
        电源开关使能                'unint16
        ''' <summary>
        ''' Manufacturer and specification each take ten consecutive slots, ordinals 27 to 36 and 37
        ''' to 46. _Config_string holds their text form.
        ''' </summary>
        BMS制造商1
        BMS制造商2
        BMS制造商3
        BMS制造商4
        BMS制造商5
        BMS制造商6
        BMS制造商7
        BMS制造商8
        BMS制造商9
        BMS制造商10
        BMS规格1
        BMS规格2
        BMS规格3
        BMS规格4
        BMS规格5
        BMS规格6
        BMS规格7
        BMS规格8
        BMS规格9
        BMS规格10
        模块地址来源        'D27		模块地址来源	byte
        模块地址		    'D28		模块地址	byte
        预充使能		    '49
        加热模式        	'50
        总数
    End Enum


    ''' <summary>
    ''' 总数 is 17, the length of InitValue_Config_Battery.
    ''' </summary>
    Public Enum Config_Battery 'ushort
        系统标称容量        '0.1Ah
        系统总容量          '0.1Ah
        额定充电电流        '1mA
        额定放电电流        '1mA
        均衡开启电压        '1mV
        均衡开启压差        '1mV
        单体休眠电压        '1mV
        单体休眠延时        'S
        满充电压            '1mV
        满充截止电流        '1mA
        间歇式充电SOC       '百分比
        充电主动限流值      '1mA
        电芯个数        'D12	0x2204	电芯个数	'     	范围：1~16	0.1Ah	16	否
        限制电流		'D13	0x2205	限制电流	uint16	N/A	范围：320 ~ 560 0.1A	560	否
        自放电SOC       '100分以后自动取消充电，放电到99        '2216
        满充禁充时间    '分钟
        限流控制
        总数
    End Enum


    'Config Protect
    Public Enum Config_Protect 'ushort
        单体过压告警使能		'uint16
        单体过压告警阈值		'uint16	2250 ~ 3800	1mV	3700	是
        单体过压保护阈值		'uint16	2250 ~ 3800	1mV	3650	是
        单体过压保护返回电压		'uint16	2200 ~ 3800	1mV	3450	是
        单体过压保护延时  	'uint16	0 ~ 120	1S	5	是
        单体过压保护返回SOC		'uint16	0~100	%	90	是
        单体过压保护返回电流	'uint16		1mA		是
        总体过压告警使能		'uint16	1~40~1000	1V	43	是
        总体过压告警		'uint16	45 ~ 2200	0.1V	48.8	是
        总体过压保护		'uint16	45 ~ 2200	0.1V	48	是
        总体过压保护恢复		'uint16	30 ~ 1000	0.1V	44	是
        总体过压保护延时		'uint16	0 ~ 120	1S	5	是
        总体过压保护返回SOC		'uint16	0~100	%	90	是
        总体过压保护返回电流	'uint16		1mA		是
        单体欠压告警使能		'uint16			是
        单体欠压告警	'uint16	2250 ~ 3800 	1mV	2250	是
        单体欠压保护	'uint16	2250 ~ 3800 	1mV	2230	是
        单体欠压保护恢复		'uint16	2250 ~ 3800 	1mV	2300	是
        单体欠压保护延时		'uint16	0 ~ 120	0.1S	5	是
        总体欠压告警使能		'uint16	1~40~1000	1V	43	是
        总体欠压告警		'uint16	45 ~ 2200	0.1V	48.8	是
        总体欠压保护		'uint16	45 ~ 2200	0.1V	48	是
        总体欠压保护恢复		'uint16	30 ~ 1000	0.1V	44	是
        总体欠压保护延时		'uint16	0 ~ 120	1S	5	是
        充电过流告警使能		'uint16	0 ~ 200	1V	10	是
        充电过流告警		'uint16	2250 ~ 3800	0.1A	20	是
        充电过流保护		'uint16	2250 ~ 3800	0.1A	21	是
        充电过流保护延时   	'uint16	10 ~ 120	1S	5	是
        充电过流返回电流	'uint16		0.1A		是
        放电过流告警使能		'uint16  uint16	2250 ~ 3800	1V	10	是
        放电过流告警		'uint16	2250 ~ 3800	0.1A	20	是
        放电过流保护1		'uint16	2250 ~ 3800	0.1A	30	是
        放电过流保护1延时  	'uint16	2250 ~ 3800	1S	5	是
        放电过流保护2		'uint16	0 ~ 200	1V	30	是
        放电过流保护2延时   	'uint16	10 ~ 120	1S	50	是
        放电过流返回电流	'uint16		0.1A		是
        短路保护延时		'uint16	50 ~ 1000	1mS	200	是
        ''' <summary>
        ''' From here on each group has four slots (enable, alarm, protect, return), from MOS高温 at
        ''' 37 to 放电低温 ending at 64. 低电量告警 at 65 is last, giving 总数 66. Temperature slots can hold
        ''' negative limits written through SharedFun.Cuint16.
        ''' </summary>
        MOS高温告警使能		'uint16  	'是
        MOS高温告警		'uint16	-40~85	1度	70	是
        MOS高温保护		'uint16	-40~85	1度	85	是
        MOS高温保护恢复		'uint16	-40~85	1度	60	是
        环境低温告警使能		'uint16  '是
        环境低温告警		'uint16		℃		是
        环境低温保护		'uint16		℃		是
        环境低温保护恢复		'uint16		℃		是
        环境高温告警使能		'uint16  '是
        环境高温告警		'uint16		℃		是
        环境高温保护		'uint16		℃		是
        环境高温保护恢复		'uint16		℃		是
        充电高温告警使能 	'	uint16	'是
        充电高温告警		'uint16		℃		是
        充电高温保护		'uint16		℃		是
        充电高温保护恢复		'uint16		℃		是
        充电低温告警使能 	'	uint16	'是
        充电低温告警		'uint16	-40~85	1度	6	是
        充电低温保护		'int16	-40~85	1度	1	是
        充电低温保护恢复		'int16	-40~85	1度	3	是
        放电高温告警使能 	'	uint16	'是
        放电高温告警		'uint16	-40~85	1度	70	是
        放电高温保护		'uint16	-40~85	1度	85	是
        放电高温保护恢复		'uint16	-40~85	1度	60	是
        放电低温告警使能 	'	uint16	'是
        放电低温告警		'uint16	-40~85	1度	-10	是
        放电低温保护		'uint16	-40~85	1度	-20	是
        放电低温保护恢复		'uint16	-40~85	1度	0	是
        低电量告警		'uint16	0~100	1%	5	
        总数
    End Enum

    Public Enum Fun05
        放电MOS控制
        充电MOS控制
        限流控制
        加热控制
        系统重启
        蜂鸣器禁用
        遥控输出口1输出
        遥控输出口2输出
        恢复出厂值
        休眠
        总数
    End Enum


    '监控页面， nnote： 所有数据装载至ushort变量为了方便数据解析， 也可以装载至其他变量。
    Public Enum JianKong 'ushort
        电池模块电流 '3000
        电池模块总压 '3001
        剩余容量Ah  '3002
        总容量      '3003
        循环次数    '3004
        电池模块SOC '3005
        电池SOH     '3006
        充放电状态  '3007
        最终电流mAL '3008
        最终电流mAH '3009
        最终电流1L  '3010
        最终电流1H  '3011
        实时电流L   '3012
        实时电流H   '3013
        保留144     '3014
        保留145     '3015
        保留146     '3016
        保留147     '3017
        最大充电电流A      '3018	0x2B2	最大充电电流A	uint16	uint16	N/A	
        最大放电电流A      '3019	0x2B3	最大放电电流A	uint16	uint16	N/A	
        充电电压上限       '3020	0x2B4	充电电压上限	uint16	uint16	N/A
        放电电压下限     '3021	0x2B5	放电电压下限	uint16	uint16	N/A	
        单体电池个数       '3022	0x2B6	单体电池个数	uint16	uint16	N/A	
        电芯温度个数       '3023	0x2B7	电芯温度个数	uint16	uint16	N/A	
        单体最高电压mV    '3024	0x2B8	单体最高电压mV	uint16	uint16	mV	
        单体最低电压mV    '3025	0x2B9	单体最低电压mV	uint16	uint16	mV	
        电池平均电压mV    '3026	0x2BA	电池平均电压mV	uint16	uint16	mV	
        电池组压差mV      '3027	0x2BB	电池组压差mV	uint16	uint16	mV	
        单体最高电压电池编号      '3028	0x2BC	单体最高电压电池编号	uint16	uint16	电池编号	
        单体最低电压电池编号      '3029	0x2BD	单体最低电压电池编号	uint16	uint16	电池编号	
        电芯最高温度     '3030	0x2BE	电芯最高温度	uint16	uint16	℃	
        电芯最低温度     '3031	0x2BF	电芯最低温度	uint16	uint16	℃	
        平均温度  '3032	0x2C0	平均温度	uint16	uint16	℃	
        电芯温差  '3033	0x2C1	电芯温差	uint16	uint16	温度	
        最高温度温度传感器编号  '3034	0x2C2	最高温度温度传感器编号	uint16	uint16	编号	
        最低温度温度传感器编号   '3035	0x2C3	最低温度温度传感器编号	uint16	uint16	编号	
        单体电压1         '3036	0x2C4	单体电压1	uint16	uint16	mV	
        单体电压2         '3037	0x2C5	单体电压2	uint16	uint16	mV	
        单体电压3         '3038	0x2C6	单体电压3	uint16	uint16	mV	
        单体电压4         '3039	0x2C7	单体电压4	uint16	uint16	mV	
        单体电压5         '3040	0x2C8	单体电压5	uint16	uint16	mV	
        单体电压6         '3041	0x2C9	单体电压6	uint16	uint16	mV	
        单体电压7         '3042	0x2CA	单体电压7	uint16	uint16	mV	
        单体电压8         '3043	0x2CB	单体电压8	uint16	uint16	mV	
        单体电压9         '3044	0x2CC	单体电压9	uint16	uint16	mV	
        单体电压10        '3045	0x2CD	单体电压10	uint16	uint16	mV	
        单体电压11        '3046	0x2CE	单体电压11	uint16	uint16	mV	
        单体电压12        '3047	0x2CF	单体电压12	uint16	uint16	mV	
        单体电压13        '3048	0x2D0	单体电压13	uint16	uint16	mV	
        单体电压14        '3049	0x2D1	单体电压14	uint16	uint16	mV	
        单体电压15        '3050	0x2D2	单体电压15	uint16	uint16	mV	
        单体电压16        '3051	0x2D3	单体电压16	uint16	uint16	mV	
        电芯温度1         '3052	0x2D4	电芯温度1	uint16	uint16	度	
        电芯温度2         '3053	0x2D5	电芯温度2	uint16	uint16	度	
        电芯温度3         '3054	0x2D6	电芯温度3	uint16	uint16	度	
        电芯温度4         '3055	0x2D7	电芯温度4	uint16	uint16	度	
        ''' <summary>
        ''' Cell voltages occupy ordinals 36 to 51 and cell temperatures 52 to 55.
        ''' </summary>
        MOS温度  '3056	0x2D8	MOS温度	uint16	uint16	度	
        环境温度   '3057	0x2D9	环境温度	uint16	uint16	度	
        电芯温度1阻值L    '3058	0x2DA	电芯温度1阻值L	uint16	uint16	Ω	
        电芯温度1阻值H    '3059	0x2DB	电芯温度1阻值H	uint16	uint16	Ω	
        电芯温度2阻值L    '3060	0x2DC	电芯温度2阻值L	uint16	uint16	Ω	
        电芯温度2阻值H    '3061	0x2DD	电芯温度2阻值H	uint16	uint16	Ω	
        电芯温度3阻值L    '3062	0x2DE	电芯温度3阻值L	uint16	uint16	Ω	
        电芯温度3阻值H    '3063	0x2DF	电芯温度3阻值H	uint16	uint16	Ω	
        电芯温度4阻值L    '3064	0x2E0	电芯温度4阻值L	uint16	uint16	Ω	
        电芯温度4阻值H    '3065	0x2E1	电芯温度4阻值H	uint16	uint16	Ω	
        MOS温度阻值L    '3066	0x2E2	MOS温度阻值L	uint16	uint16	Ω	
        MOS温度阻值H    '3067	0x2E3	MOS温度阻值H	uint16	uint16	Ω	
        环境温度阻值L    '3068	0x2E4	环境温度阻值L	uint16	uint16	Ω	
        环境温度阻值H    '3069	0x2E5	环境温度阻值H	uint16	uint16	Ω	
        保留200
        保留201
        保留202
        保留203
        控制器型号	'3070	0x2E6	控制器型号	uint16	uint16	N/A	
        控制器软件版本	'3071	0x2E7	控制器软件版本	uint16	uint16	N/A	
        控制器硬件版本	'3072	0x2E8	控制器硬件版本	uint16	uint16	N/A	
        发布年	'3073	0x2E9	发布年	uint16	uint16	N/A	
        发布月	'3074	0x2EA	发布月	uint16	uint16	N/A	
        发布日	'3075	0x2EB	发布日	uint16	uint16	N/A	
        实时时钟年	'3076	0x2EC	实时时钟年	uint16	uint16	N/A	
        实时时钟月	'3077	0x2ED	实时时钟月	uint16	uint16	N/A	
        实时时钟日	'3078	0x2EE	实时时钟日	uint16	uint16	N/A	
        实时时钟周	'3079	0x2EF	实时时钟周	uint16	uint16	N/A	
        实时时钟时	'3080	0x2F0	实时时钟时	uint16	uint16	N/A	
        实时时钟分	'3081	0x2F1	实时时钟分	uint16	uint16	N/A	
        实时时钟秒	'3082	0x2F2	实时时钟秒	uint16	uint16	N/A	
        固件类型	'3083	0x2F3	固件类型	uint16	uint16	N/A	
        ''' <summary>
        ''' The four 保留 entries after 环境温度阻值H push later members four places past their trailing
        ''' numbers. BMS运行状态 is ordinal 88 and 控制器型号 is 74. 总数 is 102, the length of RealTimeData
        ''' and of the second dimension of RealTimeDataPolling.
        ''' </summary>
        BMS运行状态	'3084	0x2F4	BMS运行状态	uint16	uint16	N/A	
        BMS延时	'85	0x2F5	BMS延时	uint16	uint16	N/A	
        功率板类型	'3086	0x2F6	功率板类型	uint16	uint16	N/A	
        保留221
        保留222
        保留223
        保留224
        保留225
        保留226
        保留227
        保留228
        保留229
        保留230
        保留231
        总数
    End Enum


End Module
