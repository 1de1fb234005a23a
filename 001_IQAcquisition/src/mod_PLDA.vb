' This module is the program's link to a native 64-bit PCIe transfer library and a catalogue of
' that hardware's numbers. Four external functions are the only code that runs: start a stream
' from an argument string, stop it, ask whether data is still moving, and read the link speed as a
' floating-point value. Everything else is passive: register constants, enums for DMA direction,
' interface, interrupt and stop conditions, return codes, and structures for descriptors, version
' data, board location and device details. These definitions share no state, and nothing here
' enforces any order of calls.
Imports System.Runtime.InteropServices
''' <summary>
''' A VB Module is shared and never instantiated, so its members can be used anywhere in the project
''' without qualification. Friend members stay inside this assembly, while the four external
''' functions are Public.
''' </summary>
Module mod_PLDA
    ''' <summary>
    ''' The library name ends in _x64, and a 64-bit DLL loads only into a 64-bit process. On x64 the
    ''' Cdecl setting has no effect because that platform has a single calling convention. MarshalAs
    ''' LPStr overrides CharSet.Unicode for Args, so the string reaches native code as
    ''' null-terminated ANSI bytes. The 32-bit unsigned result is returned as is, and its meaning is
    ''' not defined in this module.
    ''' </summary>
    <DllImport("PCIeTransfer_x64.dll", EntryPoint:="RunStream", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
    Public Function RunStream(<MarshalAs(UnmanagedType.LPStr)> ByVal Args As String) As UInteger 'to start streaming
    End Function
    ''' <summary>
    ''' StopStream takes no arguments and returns nothing, so its outcome can only be observed
    ''' through the other entry points.
    ''' </summary>
    <DllImport("PCIeTransfer_x64.dll", EntryPoint:="StopStream", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
    Public Sub StopStream()
    End Sub
    ''' <summary>
    ''' A Boolean return with no MarshalAs is marshalled as a 4-byte Win32 BOOL, so any nonzero
    ''' native value arrives as True and only zero arrives as False.
    ''' </summary>
    <DllImport("PCIeTransfer_x64.dll", EntryPoint:="TransferringData", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
    Public Function TransferringData() As Boolean 'to check if any more data
    End Function
    ''' <summary>
    ''' The Single result is a 32-bit float returned by value. No unit or scaling is applied on this
    ''' side.
    ''' </summary>
    <DllImport("PCIeTransfer_x64.dll", EntryPoint:="PCI_Status", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
    Public Function PCI_Status() As Single 'current PCI speed
    End Function

    ''' <summary>
    ''' These REG_REFD values step by 4 from &amp;H2000 through &amp;H200C and then jump to
    ''' &amp;H2020. &amp;H2010 to &amp;H201C and &amp;H2028 have no names. They are plain constants,
    ''' separate from the T_QPCIeRegisters enum, so they carry no enum type checking.
    ''' </summary>
    Friend Const REG_REFD_MODE = &H2000 'DMA Stream A mode register
    Friend Const REG_REFD_LED = &H2004
    Friend Const REG_REFD_INT = &H2008
    Friend Const REG_REFD_MAIL = &H200C
    Friend Const REG_REFD_STFIFO = &H2020
    Friend Const REG_REFD_SWITCH = &H2024
    Friend Const REG_REFD_PERF = &H202C
    ''' <summary>
    ''' REG_STREAM_PERF sits 4 above REG_REFD_PERF, keeping the same 4-step spacing as the group
    ''' above.
    ''' </summary>
    Friend Const REG_STREAM_PERF = &H2030
    ''' <summary>
    ''' The members have no explicit values, so E_HOST_TO_CARD is 0 and E_CARD_TO_HOST is 1.
    ''' Reordering or inserting members would change the numbers any caller passes on.
    ''' </summary>
    Friend Enum T_DmaDirection 'for Reg_DMAx_Control
        E_HOST_TO_CARD
        E_CARD_TO_HOST
    End Enum
    ''' <summary>
    ''' Implicit numbering makes Master0 to Master3 equal 0 to 3, Stream0 to Stream3 equal 4 to 7,
    ''' and Default equal 8. Stream n is therefore 4 + n, so Stream2 is 6.
    ''' </summary>
    Friend Enum T_DmaInterface
        E_AXI4_Master0
        E_AXI4_Master1
        E_AXI4_Master2
        E_AXI4_Master3
        E_AXI4_Stream0
        E_AXI4_Stream1
        E_AXI4_Stream2
        E_AXI4_Stream3
        E_AXI4_Default
    End Enum
    ''' <summary>
    ''' Each nonzero member is a single bit, so they combine with Or. For example, WHEN_END Or
    ''' WHEN_EOP gives 5. The enum has no Flags attribute, so ToString on a combination prints the
    ''' number rather than member names.
    ''' </summary>
    Friend Enum E_IRQ_ENABLE
        E_IRQ_NONE = 0
        E_IRQ_WHEN_END = &H1
        E_IRQ_WHEN_ERROR = &H2
        E_IRQ_WHEN_EOP = &H4
    End Enum
    ''' <summary>
    ''' There is no zero member, so a default-initialised variable of this type holds 0, which
    ''' matches no name. The two members are distinct bits, and both together give 3, which has no
    ''' name either.
    ''' </summary>
    Friend Enum E_IRQ_INTERFACE
        E_IRQ_ON_AXI = 1
        E_IRQ_ON_PCI = 2
    End Enum
    ''' <summary>
    ''' E_COND_NONE is 0, and the four conditions are bits 1, 2, 4 and 8. Any mix is their Or, and
    ''' all four set is 15.
    ''' </summary>
    Friend Enum E_SE_COND
        E_COND_NONE = 0
        E_START_WHEN_SOP = 1
        E_STOP_WHEN_LENGTH = 2
        E_ENABLE_EOP = 4
        E_STOP_WHEN_ERROR = 8
    End Enum
    ''' <summary>
    ''' Eight 32-bit fields in declaration order make 32 bytes under VB's default sequential layout
    ''' for structures, so field order must not change. Each 64-bit address is split in two: the
    ''' full value is (CULng(H) &lt;&lt; 32) Or L. For example, H = 1 and L = &amp;H1000 give
    ''' &amp;H100001000.
    ''' </summary>
    Friend Structure T_DescInfo
        Public DescStatus As UInteger
        Public DescControl As UInteger
        Public NextDescL As UInteger
        Public NextDescH As UInteger
        Public SrcAddrL As UInteger
        Public SrcAddrH As UInteger
        Public DstAddrL As UInteger
        Public DstAddrH As UInteger
    End Structure
    ''' <summary>
    ''' Assigning this structure copies every field, including the embedded DescInfo by value.
    ''' BufUserAddr is an Object, though, so a copy shares the same referenced object rather than
    ''' duplicating it.
    ''' </summary>
    Friend Structure T_SGDmaBufInfo
        Public BufSize As UInteger
        Public BufUserAddr As Object
        Public EnableSGReporting As Boolean
        ''' <summary>
        ''' The descriptor's physical address uses the same low/high split as T_DescInfo:
        ''' (CULng(DescPhyAddrH) &lt;&lt; 32) Or DescPhyAddrL.
        ''' </summary>
        Public DescPhyAddrL As UInteger
        Public DescPhyAddrH As UInteger
        ''' <summary>
        ''' DescCount is unsigned, so it cannot go negative. With VB's default integer overflow
        ''' checks, subtracting below zero raises an OverflowException instead of wrapping.
        ''' </summary>
        Public DescCount As UInteger
        Public DescInfo As T_DescInfo
    End Structure
    ''' <summary>
    ''' 2000 ms is two seconds. MAX_CYCLES carries no unit, and nothing in this module ties it to
    ''' the timeout.
    ''' </summary>
    Friend Const DMA_TIME_OUT_MS = 2000
    Friend Const MAX_CYCLES = 100000
    ''' <summary>
    ''' &amp;HFF sets every bit of a byte, which is 255 in decimal.
    ''' </summary>
    Friend Const INIT_PATTERN = &HFF
    ''' <summary>
    ''' &amp;H40 is 64 bytes, as the trailing comment states its unit.
    ''' </summary>
    Friend Const MAX_PBUF_SIZE = &H40 'bytes
    Friend Const LINE_SIZE = 8
    ''' <summary>
    ''' This is a 16-bit value, so it fits the low half that the QPCIEProduct field comment
    ''' describes for the vendor id.
    ''' </summary>
    Friend Const PLDA_VENDOR_ID = &H1556

    ''' <summary>
    ''' Only QPCIe_SUCCESS has an explicit value. The rest count up from it: FAILURE is 1, TIMEOUT
    ''' is 7 and TRANSFER_ERROR is 10. Inserting a member shifts every later value.
    ''' </summary>
    Friend Enum T_QPCIe_ReturnCodes
        QPCIe_SUCCESS = 0
        QPCIe_FAILURE
        QPCIe_INVALID_PARAMETER
        QPCIe_NO_DEVICE_AVAILABLE
        QPCIe_FAILED_OPEN_DEVICE
        QPCIe_API_INCOMPATIBLE
        QPCIe_DEVICE_CLOSE
        QPCIe_TIMEOUT
        QPCIe_ALLOCATION_ERROR
        QPCIe_DMA_LOCK
        QPCIe_TRANSFER_ERROR
    End Enum
    ''' <summary>
    ''' In a new value of this structure both strings are Nothing and QPCIeVersion is 0, until
    ''' something fills them in.
    ''' </summary>
    Friend Structure T_QPCIeVersionInfo
        Public QPCIeVersion As UInteger
        Public str_driver_version As String
        Public str_api_version As String
    End Structure
    ''' <summary>
    ''' Each value equals its access width in bytes, so a member converts directly to a byte count.
    ''' For example, CInt(E_PCI_4BYTE) is 4.
    ''' </summary>
    Friend Enum T_PciAccess
        E_PCI_1BYTE = 1
        E_PCI_2BYTE = 2
        E_PCI_4BYTE = 4
        E_PCI_8BYTE = 8
    End Enum
    ''' <summary>
    ''' Unlike the REG_REFD constants, which step by 4, these values step by 1 within each group.
    ''' Each group starts on a round boundary, such as &amp;H60, &amp;H80, &amp;H100 or &amp;H180.
    ''' Gaps between groups have no names.
    ''' </summary>
    Friend Enum T_QPCIeRegisters
        ' pcie_bridge registers
        REG_BRIDGE_VER = &H0
        REG_BRIDGE_BUS = &H1
        REG_BRIDGE_IMPL_IF = &H2
        REG_PCIE_IF_CONF = &H4 ' Link training registers
        REG_PCIE_BASIC_CONF = &H5 ' Basic link training registers
        REG_PCIE_BASIC_STATUS = &H6 ' Basic link training registers
        REG_AXI_MSTL_CONF = &H8
        REG_AXI_SLVL_CONF = &H9
        REG_AXI_MSTD_CONF = &HA
        ''' <summary>
        ''' Each AXI port n has a master at &amp;HC + 2n and a slave right after it at &amp;HD + 2n.
        ''' For example, MST2 is &amp;HC + 4 = &amp;H10 and SLV3 is &amp;H13.
        ''' </summary>
        REG_AXI_MST0_CONF = &HC
        REG_AXI_SLV0_CONF = &HD
        REG_AXI_MST1_CONF = &HE
        REG_AXI_SLV1_CONF = &HF
        REG_AXI_MST2_CONF = &H10
        REG_AXI_SLV2_CONF = &H11
        REG_AXI_MST3_CONF = &H12
        REG_AXI_SLV3_CONF = &H13
        ''' <summary>
        ''' Stream port n pairs an out value at &amp;H14 + 2n with an in value at &amp;H15 + 2n. For
        ''' example, STRO3 is &amp;H1A and STRI3 is &amp;H1B.
        ''' </summary>
        REG_AXI_STRO0_CONF = &H14
        REG_AXI_STRI0_CONF = &H15
        REG_AXI_STRO1_CONF = &H16
        REG_AXI_STRI1_CONF = &H17
        REG_AXI_STRO2_CONF = &H18
        REG_AXI_STRI2_CONF = &H19
        REG_AXI_STRO3_CONF = &H1A
        REG_AXI_STRI3_CONF = &H1B
        ' Interrupt and message registers
        REG_PM_CONF = &H5D
        ' Interrupt registers
        REG_IMASK_LOCAL = &H60
        REG_ISTATUS_LOCAL = &H61
        REG_IMASK_HOST = &H62
        REG_ISTATUS_HOST = &H63
        REG_IMSI_ADDR = &H64
        REG_ISTATUS_MSI = &H65
        REG_ICMD_PM = &H66
        REG_ISTATUS_PM = &H67
        ''' <summary>
        ''' DMA channel n's interrupt status is &amp;H6C + n, which ends at &amp;H73 for channel 7.
        ''' This matches QPCIE_DMA_CHANNEL numbering.
        ''' </summary>
        REG_ISTATUS_DMA0 = &H6C
        REG_ISTATUS_DMA1 = &H6D
        REG_ISTATUS_DMA2 = &H6E
        REG_ISTATUS_DMA3 = &H6F
        REG_ISTATUS_DMA4 = &H70
        REG_ISTATUS_DMA5 = &H71
        REG_ISTATUS_DMA6 = &H72
        REG_ISTATUS_DMA7 = &H73
        ''' <summary>
        ''' The two PCIe windows sit at &amp;H76 and &amp;H77, and AXI slave n sits at &amp;H78 + n.
        ''' </summary>
        REG_ISTATUS_P_ADT_WIN0 = &H76
        REG_ISTATUS_P_ADT_WIN1 = &H77
        REG_ISTATUS_A_ADT_SLV0 = &H78
        REG_ISTATUS_A_ADT_SLV1 = &H79
        REG_ISTATUS_A_ADT_SLV2 = &H7A
        REG_ISTATUS_A_ADT_SLV3 = &H7B
        ' Switch Matrix registers
        REG_ROUTING_RULES_R_0 = &H80
        REG_ROUTING_RULES_R_1 = &H81
        REG_ROUTING_RULES_R_2 = &H82
        REG_ROUTING_RULES_R_3 = &H83
        REG_ROUTING_RULES_R_4 = &H84
        REG_ROUTING_RULES_R_5 = &H85
        REG_ROUTING_RULES_R_6 = &H86
        REG_ROUTING_RULES_R_7 = &H87
        REG_ROUTING_RULES_R_8 = &H88
        REG_ROUTING_RULES_R_9 = &H89
        REG_ROUTING_RULES_R_10 = &H8A
        REG_ROUTING_RULES_R_11 = &H8B
        REG_ROUTING_RULES_R_12 = &H8C
        REG_ROUTING_RULES_R_13 = &H8D
        REG_ROUTING_RULES_R_14 = &H8E
        REG_ROUTING_RULES_R_15 = &H8F
        REG_ROUTING_RULES_W_0 = &H90
        REG_ROUTING_RULES_W_1 = &H91
        REG_ROUTING_RULES_W_2 = &H92
        REG_ROUTING_RULES_W_3 = &H93
        REG_ROUTING_RULES_W_4 = &H94
        REG_ROUTING_RULES_W_5 = &H95
        REG_ROUTING_RULES_W_6 = &H96
        REG_ROUTING_RULES_W_7 = &H97
        REG_ROUTING_RULES_W_8 = &H98
        REG_ROUTING_RULES_W_9 = &H99
        REG_ROUTING_RULES_W_10 = &H9A
        REG_ROUTING_RULES_W_11 = &H9B
        REG_ROUTING_RULES_W_12 = &H9C
        REG_ROUTING_RULES_W_13 = &H9D
        REG_ROUTING_RULES_W_14 = &H9E
        REG_ROUTING_RULES_W_15 = &H9F
        ''' <summary>
        ''' Arbitration rule n is &amp;HA0 + n, for n from 0 to 15.
        ''' </summary>
        REG_ARBITRATION_RULES_0 = &HA0
        REG_ARBITRATION_RULES_1 = &HA1
        REG_ARBITRATION_RULES_2 = &HA2
        REG_ARBITRATION_RULES_3 = &HA3
        REG_ARBITRATION_RULES_4 = &HA4
        REG_ARBITRATION_RULES_5 = &HA5
        REG_ARBITRATION_RULES_6 = &HA6
        REG_ARBITRATION_RULES_7 = &HA7
        REG_ARBITRATION_RULES_8 = &HA8
        REG_ARBITRATION_RULES_9 = &HA9
        REG_ARBITRATION_RULES_10 = &HAA
        REG_ARBITRATION_RULES_11 = &HAB
        REG_ARBITRATION_RULES_12 = &HAC
        REG_ARBITRATION_RULES_13 = &HAD
        REG_ARBITRATION_RULES_14 = &HAE
        REG_ARBITRATION_RULES_15 = &HAF
        ''' <summary>
        ''' Each priority value covers two rule indices, so 32 indices fit in 16 values and index k
        ''' lives at &amp;HB0 + k \ 2. For example, k = 9 gives &amp;HB4, which is
        ''' REG_PRIORITY_RULES_8_9.
        ''' </summary>
        REG_PRIORITY_RULES_0_1 = &HB0
        REG_PRIORITY_RULES_2_3 = &HB1
        REG_PRIORITY_RULES_4_5 = &HB2
        REG_PRIORITY_RULES_6_7 = &HB3
        REG_PRIORITY_RULES_8_9 = &HB4
        REG_PRIORITY_RULES_10_11 = &HB5
        REG_PRIORITY_RULES_12_13 = &HB6
        REG_PRIORITY_RULES_14_15 = &HB7
        REG_PRIORITY_RULES_16_17 = &HB8
        REG_PRIORITY_RULES_18_19 = &HB9
        REG_PRIORITY_RULES_20_21 = &HBA
        REG_PRIORITY_RULES_22_23 = &HBB
        REG_PRIORITY_RULES_24_25 = &HBC
        REG_PRIORITY_RULES_26_27 = &HBD
        REG_PRIORITY_RULES_28_29 = &HBE
        REG_PRIORITY_RULES_30_31 = &HBF
        ' AXI4-Stream IN registers
        REG_AXI4_STRIN0_MODE_0_1 = &HE0
        REG_AXI4_STRIN0_MODE_2_3 = &HE1
        REG_AXI4_STRIN0_MODE_4_5 = &HE2
        REG_AXI4_STRIN0_MODE_6_7 = &HE3
        REG_AXI4_STRIN1_MODE_0_1 = &HE4
        REG_AXI4_STRIN1_MODE_2_3 = &HE5
        REG_AXI4_STRIN1_MODE_4_5 = &HE6
        REG_AXI4_STRIN1_MODE_6_7 = &HE7
        REG_AXI4_STRIN2_MODE_0_1 = &HE8
        REG_AXI4_STRIN2_MODE_2_3 = &HE9
        REG_AXI4_STRIN2_MODE_4_5 = &HEA
        REG_AXI4_STRIN2_MODE_6_7 = &HEB
        REG_AXI4_STRIN3_MODE_0_1 = &HEC
        REG_AXI4_STRIN3_MODE_2_3 = &HED
        REG_AXI4_STRIN3_MODE_4_5 = &HEE
        REG_AXI4_STRIN3_MODE_6_7 = &HEF
        ' DMA registers
        REG_DMA0_SRCPARAM = &H100
        REG_DMA0_DESTPARAM = &H101
        REG_DMA0_SRCADDR_L = &H102
        REG_DMA0_SRCADDR_H = &H103
        REG_DMA0_DESTADDR_L = &H104
        REG_DMA0_DESTADDR_H = &H105
        REG_DMA0_LENGTH = &H106
        REG_DMA0_CONTROL = &H107
        REG_DMA0_STATUS = &H108
        REG_DMA0_PRC_LENGTH = &H109
        ''' <summary>
        ''' Channel 1 repeats channel 0's field offsets exactly, just &amp;H10 higher.
        ''' </summary>
        REG_DMA1_SRCPARAM = &H110
        REG_DMA1_DESTPARAM = &H111
        REG_DMA1_SRCADDR_L = &H112
        REG_DMA1_SRCADDR_H = &H113
        REG_DMA1_DESTADDR_L = &H114
        REG_DMA1_DESTADDR_H = &H115
        REG_DMA1_LENGTH = &H116
        REG_DMA1_CONTROL = &H117
        REG_DMA1_STATUS = &H118
        REG_DMA1_PRC_LENGTH = &H119
        REG_DMA2_SRCPARAM = &H120
        REG_DMA2_DESTPARAM = &H121
        REG_DMA2_SRCADDR_L = &H122
        REG_DMA2_SRCADDR_H = &H123
        REG_DMA2_DESTADDR_L = &H124
        REG_DMA2_DESTADDR_H = &H125
        REG_DMA2_LENGTH = &H126
        REG_DMA2_CONTROL = &H127
        REG_DMA2_STATUS = &H128
        REG_DMA2_PRC_LENGTH = &H129
        REG_DMA3_SRCPARAM = &H130
        REG_DMA3_DESTPARAM = &H131
        REG_DMA3_SRCADDR_L = &H132
        REG_DMA3_SRCADDR_H = &H133
        REG_DMA3_DESTADDR_L = &H134
        REG_DMA3_DESTADDR_H = &H135
        REG_DMA3_LENGTH = &H136
        REG_DMA3_CONTROL = &H137
        REG_DMA3_STATUS = &H138
        REG_DMA3_PRC_LENGTH = &H139
        REG_DMA4_SRCPARAM = &H140
        REG_DMA4_DESTPARAM = &H141
        REG_DMA4_SRCADDR_L = &H142
        REG_DMA4_SRCADDR_H = &H143
        REG_DMA4_DESTADDR_L = &H144
        REG_DMA4_DESTADDR_H = &H145
        REG_DMA4_LENGTH = &H146
        REG_DMA4_CONTROL = &H147
        REG_DMA4_STATUS = &H148
        REG_DMA4_PRC_LENGTH = &H149
        REG_DMA5_SRCPARAM = &H150
        REG_DMA5_DESTPARAM = &H151
        REG_DMA5_SRCADDR_L = &H152
        REG_DMA5_SRCADDR_H = &H153
        REG_DMA5_DESTADDR_L = &H154
        REG_DMA5_DESTADDR_H = &H155
        REG_DMA5_LENGTH = &H156
        REG_DMA5_CONTROL = &H157
        REG_DMA5_STATUS = &H158
        REG_DMA5_PRC_LENGTH = &H159
        REG_DMA6_SRCPARAM = &H160
        REG_DMA6_DESTPARAM = &H161
        REG_DMA6_SRCADDR_L = &H162
        REG_DMA6_SRCADDR_H = &H163
        REG_DMA6_DESTADDR_L = &H164
        REG_DMA6_DESTADDR_H = &H165
        REG_DMA6_LENGTH = &H166
        REG_DMA6_CONTROL = &H167
        REG_DMA6_STATUS = &H168
        REG_DMA6_PRC_LENGTH = &H169
        REG_DMA7_SRCPARAM = &H170
        REG_DMA7_DESTPARAM = &H171
        REG_DMA7_SRCADDR_L = &H172
        REG_DMA7_SRCADDR_H = &H173
        REG_DMA7_DESTADDR_L = &H174
        REG_DMA7_DESTADDR_H = &H175
        REG_DMA7_LENGTH = &H176
        REG_DMA7_CONTROL = &H177
        REG_DMA7_STATUS = &H178
        REG_DMA7_PRC_LENGTH = &H179
        ' ATR tables
        REG_ATR_PCIE_WIN0_T0_SRC_ADDR_L_ATR_PARAM = &H180
        REG_ATR_PCIE_WIN0_T0_SRC_ADDR_H = &H181
        REG_ATR_PCIE_WIN0_T0_TRSL_ADDR_L = &H182
        REG_ATR_PCIE_WIN0_T0_TRSL_ADDR_H = &H183
        REG_ATR_PCIE_WIN0_T0_TRSL_PARAM = &H184
        REG_ATR_PCIE_WIN0_T0_TRSL_MASK = &H186
        REG_ATR_PCIE_WIN0_T1_SRC_ADDR_L_ATR_PARAM = &H188
        REG_ATR_PCIE_WIN0_T1_SRC_ADDR_H = &H189
        REG_ATR_PCIE_WIN0_T1_TRSL_ADDR_L = &H18A
        REG_ATR_PCIE_WIN0_T1_TRSL_ADDR_H = &H18B
        REG_ATR_PCIE_WIN0_T1_TRSL_PARAM = &H18C
        REG_ATR_PCIE_WIN0_T1_TRSL_MASK = &H18E
        REG_ATR_PCIE_WIN0_T2_SRC_ADDR_L_ATR_PARAM = &H190
        REG_ATR_PCIE_WIN0_T2_SRC_ADDR_H = &H191
        REG_ATR_PCIE_WIN0_T2_TRSL_ADDR_L = &H192
        REG_ATR_PCIE_WIN0_T2_TRSL_ADDR_H = &H193
        REG_ATR_PCIE_WIN0_T2_TRSL_PARAM = &H194
        REG_ATR_PCIE_WIN0_T2_TRSL_MASK = &H196
        REG_ATR_PCIE_WIN0_T3_SRC_ADDR_L_ATR_PARAM = &H198
        REG_ATR_PCIE_WIN0_T3_SRC_ADDR_H = &H199
        REG_ATR_PCIE_WIN0_T3_TRSL_ADDR_L = &H19A
        REG_ATR_PCIE_WIN0_T3_TRSL_ADDR_H = &H19B
        REG_ATR_PCIE_WIN0_T3_TRSL_PARAM = &H19C
        REG_ATR_PCIE_WIN0_T3_TRSL_MASK = &H19E
        REG_ATR_PCIE_WIN0_T4_SRC_ADDR_L_ATR_PARAM = &H1A0
        REG_ATR_PCIE_WIN0_T4_SRC_ADDR_H = &H1A1
        REG_ATR_PCIE_WIN0_T4_TRSL_ADDR_L = &H1A2
        REG_ATR_PCIE_WIN0_T4_TRSL_ADDR_H = &H1A3
        REG_ATR_PCIE_WIN0_T4_TRSL_PARAM = &H1A4
        REG_ATR_PCIE_WIN0_T4_TRSL_MASK = &H1A6
        REG_ATR_PCIE_WIN0_T5_SRC_ADDR_L_ATR_PARAM = &H1A8
        REG_ATR_PCIE_WIN0_T5_SRC_ADDR_H = &H1A9
        REG_ATR_PCIE_WIN0_T5_TRSL_ADDR_L = &H1AA
        REG_ATR_PCIE_WIN0_T5_TRSL_ADDR_H = &H1AB
        REG_ATR_PCIE_WIN0_T5_TRSL_PARAM = &H1AC
        REG_ATR_PCIE_WIN0_T5_TRSL_MASK = &H1AE
        REG_ATR_PCIE_WIN0_T6_SRC_ADDR_L_ATR_PARAM = &H1B0
        REG_ATR_PCIE_WIN0_T6_SRC_ADDR_H = &H1B1
        REG_ATR_PCIE_WIN0_T6_TRSL_ADDR_L = &H1B2
        REG_ATR_PCIE_WIN0_T6_TRSL_ADDR_H = &H1B3
        REG_ATR_PCIE_WIN0_T6_TRSL_PARAM = &H1B4
        REG_ATR_PCIE_WIN0_T6_TRSL_MASK = &H1B6
        REG_ATR_PCIE_WIN0_T7_SRC_ADDR_L_ATR_PARAM = &H1B8
        REG_ATR_PCIE_WIN0_T7_SRC_ADDR_H = &H1B9
        REG_ATR_PCIE_WIN0_T7_TRSL_ADDR_L = &H1BA
        REG_ATR_PCIE_WIN0_T7_TRSL_ADDR_H = &H1BB
        REG_ATR_PCIE_WIN0_T7_TRSL_PARAM = &H1BC
        REG_ATR_PCIE_WIN0_T7_TRSL_MASK = &H1BE
        ''' <summary>
        ''' Window 1 starts exactly &amp;H40 after window 0, at &amp;H1C0, following the formula
        ''' above.
        ''' </summary>
        REG_ATR_PCIE_WIN1_T0_SRC_ADDR_L_ATR_PARAM = &H1C0
        REG_ATR_PCIE_WIN1_T0_SRC_ADDR_H = &H1C1
        REG_ATR_PCIE_WIN1_T0_TRSL_ADDR_L = &H1C2
        REG_ATR_PCIE_WIN1_T0_TRSL_ADDR_H = &H1C3
        REG_ATR_PCIE_WIN1_T0_TRSL_PARAM = &H1C4
        REG_ATR_PCIE_WIN1_T0_TRSL_MASK = &H1C6
        REG_ATR_PCIE_WIN1_T1_SRC_ADDR_L_ATR_PARAM = &H1C8
        REG_ATR_PCIE_WIN1_T1_SRC_ADDR_H = &H1C9
        REG_ATR_PCIE_WIN1_T1_TRSL_ADDR_L = &H1CA
        REG_ATR_PCIE_WIN1_T1_TRSL_ADDR_H = &H1CB
        REG_ATR_PCIE_WIN1_T1_TRSL_PARAM = &H1CC
        REG_ATR_PCIE_WIN1_T1_TRSL_MASK = &H1CE
        REG_ATR_PCIE_WIN1_T2_SRC_ADDR_L_ATR_PARAM = &H1D0
        REG_ATR_PCIE_WIN1_T2_SRC_ADDR_H = &H1D1
        REG_ATR_PCIE_WIN1_T2_TRSL_ADDR_L = &H1D2
        REG_ATR_PCIE_WIN1_T2_TRSL_ADDR_H = &H1D3
        REG_ATR_PCIE_WIN1_T2_TRSL_PARAM = &H1D4
        REG_ATR_PCIE_WIN1_T2_TRSL_MASK = &H1D6
        REG_ATR_PCIE_WIN1_T3_SRC_ADDR_L_ATR_PARAM = &H1D8
        REG_ATR_PCIE_WIN1_T3_SRC_ADDR_H = &H1D9
        REG_ATR_PCIE_WIN1_T3_TRSL_ADDR_L = &H1DA
        REG_ATR_PCIE_WIN1_T3_TRSL_ADDR_H = &H1DB
        REG_ATR_PCIE_WIN1_T3_TRSL_PARAM = &H1DC
        REG_ATR_PCIE_WIN1_T3_TRSL_MASK = &H1DE
        REG_ATR_PCIE_WIN1_T4_SRC_ADDR_L_ATR_PARAM = &H1E0
        REG_ATR_PCIE_WIN1_T4_SRC_ADDR_H = &H1E1
        REG_ATR_PCIE_WIN1_T4_TRSL_ADDR_L = &H1E2
        REG_ATR_PCIE_WIN1_T4_TRSL_ADDR_H = &H1E3
        REG_ATR_PCIE_WIN1_T4_TRSL_PARAM = &H1E4
        REG_ATR_PCIE_WIN1_T4_TRSL_MASK = &H1E6
        REG_ATR_PCIE_WIN1_T5_SRC_ADDR_L_ATR_PARAM = &H1E8
        REG_ATR_PCIE_WIN1_T5_SRC_ADDR_H = &H1E9
        REG_ATR_PCIE_WIN1_T5_TRSL_ADDR_L = &H1EA
        REG_ATR_PCIE_WIN1_T5_TRSL_ADDR_H = &H1EB
        REG_ATR_PCIE_WIN1_T5_TRSL_PARAM = &H1EC
        REG_ATR_PCIE_WIN1_T5_TRSL_MASK = &H1EE
        REG_ATR_PCIE_WIN1_T6_SRC_ADDR_L_ATR_PARAM = &H1F0
        REG_ATR_PCIE_WIN1_T6_SRC_ADDR_H = &H1F1
        REG_ATR_PCIE_WIN1_T6_TRSL_ADDR_L = &H1F2
        REG_ATR_PCIE_WIN1_T6_TRSL_ADDR_H = &H1F3
        REG_ATR_PCIE_WIN1_T6_TRSL_PARAM = &H1F4
        REG_ATR_PCIE_WIN1_T6_TRSL_MASK = &H1F6
        REG_ATR_PCIE_WIN1_T7_SRC_ADDR_L_ATR_PARAM = &H1F8
        REG_ATR_PCIE_WIN1_T7_SRC_ADDR_H = &H1F9
        REG_ATR_PCIE_WIN1_T7_TRSL_ADDR_L = &H1FA
        REG_ATR_PCIE_WIN1_T7_TRSL_ADDR_H = &H1FB
        REG_ATR_PCIE_WIN1_T7_TRSL_PARAM = &H1FC
        REG_ATR_PCIE_WIN1_T7_TRSL_MASK = &H1FE
        ''' <summary>
        ''' AXI4 slave s starts at &amp;H200 + &amp;H40·s, continuing the same layout directly after
        ''' the two PCIe windows. For example, SLV2, entry 5 starts at &amp;H200 + &amp;H80 +
        ''' &amp;H28 = &amp;H2A8.
        ''' </summary>
        REG_ATR_AXI4_SLV0_T0_SRC_ADDR_L_ATR_PARAM = &H200
        REG_ATR_AXI4_SLV0_T0_SRC_ADDR_H = &H201
        REG_ATR_AXI4_SLV0_T0_TRSL_ADDR_L = &H202
        REG_ATR_AXI4_SLV0_T0_TRSL_ADDR_H = &H203
        REG_ATR_AXI4_SLV0_T0_TRSL_PARAM = &H204
        REG_ATR_AXI4_SLV0_T0_TRSL_MASK = &H206
        REG_ATR_AXI4_SLV0_T1_SRC_ADDR_L_ATR_PARAM = &H208
        REG_ATR_AXI4_SLV0_T1_SRC_ADDR_H = &H209
        REG_ATR_AXI4_SLV0_T1_TRSL_ADDR_L = &H20A
        REG_ATR_AXI4_SLV0_T1_TRSL_ADDR_H = &H20B
        REG_ATR_AXI4_SLV0_T1_TRSL_PARAM = &H20C
        REG_ATR_AXI4_SLV0_T1_TRSL_MASK = &H20E
        REG_ATR_AXI4_SLV0_T2_SRC_ADDR_L_ATR_PARAM = &H210
        REG_ATR_AXI4_SLV0_T2_SRC_ADDR_H = &H211
        REG_ATR_AXI4_SLV0_T2_TRSL_ADDR_L = &H212
        REG_ATR_AXI4_SLV0_T2_TRSL_ADDR_H = &H213
        REG_ATR_AXI4_SLV0_T2_TRSL_PARAM = &H214
        REG_ATR_AXI4_SLV0_T2_TRSL_MASK = &H216
        REG_ATR_AXI4_SLV0_T3_SRC_ADDR_L_ATR_PARAM = &H218
        REG_ATR_AXI4_SLV0_T3_SRC_ADDR_H = &H219
        REG_ATR_AXI4_SLV0_T3_TRSL_ADDR_L = &H21A
        REG_ATR_AXI4_SLV0_T3_TRSL_ADDR_H = &H21B
        REG_ATR_AXI4_SLV0_T3_TRSL_PARAM = &H21C
        REG_ATR_AXI4_SLV0_T3_TRSL_MASK = &H21E
        REG_ATR_AXI4_SLV0_T4_SRC_ADDR_L_ATR_PARAM = &H220
        REG_ATR_AXI4_SLV0_T4_SRC_ADDR_H = &H221
        REG_ATR_AXI4_SLV0_T4_TRSL_ADDR_L = &H222
        REG_ATR_AXI4_SLV0_T4_TRSL_ADDR_H = &H223
        REG_ATR_AXI4_SLV0_T4_TRSL_PARAM = &H224
        REG_ATR_AXI4_SLV0_T4_TRSL_MASK = &H226
        REG_ATR_AXI4_SLV0_T5_SRC_ADDR_L_ATR_PARAM = &H228
        REG_ATR_AXI4_SLV0_T5_SRC_ADDR_H = &H229
        REG_ATR_AXI4_SLV0_T5_TRSL_ADDR_L = &H22A
        REG_ATR_AXI4_SLV0_T5_TRSL_ADDR_H = &H22B
        REG_ATR_AXI4_SLV0_T5_TRSL_PARAM = &H22C
        REG_ATR_AXI4_SLV0_T5_TRSL_MASK = &H22E
        REG_ATR_AXI4_SLV0_T6_SRC_ADDR_L_ATR_PARAM = &H230
        REG_ATR_AXI4_SLV0_T6_SRC_ADDR_H = &H231
        REG_ATR_AXI4_SLV0_T6_TRSL_ADDR_L = &H232
        REG_ATR_AXI4_SLV0_T6_TRSL_ADDR_H = &H233
        REG_ATR_AXI4_SLV0_T6_TRSL_PARAM = &H234
        REG_ATR_AXI4_SLV0_T6_TRSL_MASK = &H236
        REG_ATR_AXI4_SLV0_T7_SRC_ADDR_L_ATR_PARAM = &H238
        REG_ATR_AXI4_SLV0_T7_SRC_ADDR_H = &H239
        REG_ATR_AXI4_SLV0_T7_TRSL_ADDR_L = &H23A
        REG_ATR_AXI4_SLV0_T7_TRSL_ADDR_H = &H23B
        REG_ATR_AXI4_SLV0_T7_TRSL_PARAM = &H23C
        REG_ATR_AXI4_SLV0_T7_TRSL_MASK = &H23E
        REG_ATR_AXI4_SLV1_T0_SRC_ADDR_L_ATR_PARAM = &H240
        REG_ATR_AXI4_SLV1_T0_SRC_ADDR_H = &H241
        REG_ATR_AXI4_SLV1_T0_TRSL_ADDR_L = &H242
        REG_ATR_AXI4_SLV1_T0_TRSL_ADDR_H = &H243
        REG_ATR_AXI4_SLV1_T0_TRSL_PARAM = &H244
        REG_ATR_AXI4_SLV1_T0_TRSL_MASK = &H246
        REG_ATR_AXI4_SLV1_T1_SRC_ADDR_L_ATR_PARAM = &H248
        REG_ATR_AXI4_SLV1_T1_SRC_ADDR_H = &H249
        REG_ATR_AXI4_SLV1_T1_TRSL_ADDR_L = &H24A
        REG_ATR_AXI4_SLV1_T1_TRSL_ADDR_H = &H24B
        REG_ATR_AXI4_SLV1_T1_TRSL_PARAM = &H24C
        REG_ATR_AXI4_SLV1_T1_TRSL_MASK = &H24E
        REG_ATR_AXI4_SLV1_T2_SRC_ADDR_L_ATR_PARAM = &H250
        REG_ATR_AXI4_SLV1_T2_SRC_ADDR_H = &H251
        REG_ATR_AXI4_SLV1_T2_TRSL_ADDR_L = &H252
        REG_ATR_AXI4_SLV1_T2_TRSL_ADDR_H = &H253
        REG_ATR_AXI4_SLV1_T2_TRSL_PARAM = &H254
        REG_ATR_AXI4_SLV1_T2_TRSL_MASK = &H256
        REG_ATR_AXI4_SLV1_T3_SRC_ADDR_L_ATR_PARAM = &H258
        REG_ATR_AXI4_SLV1_T3_SRC_ADDR_H = &H259
        REG_ATR_AXI4_SLV1_T3_TRSL_ADDR_L = &H25A
        REG_ATR_AXI4_SLV1_T3_TRSL_ADDR_H = &H25B
        REG_ATR_AXI4_SLV1_T3_TRSL_PARAM = &H25C
        REG_ATR_AXI4_SLV1_T3_TRSL_MASK = &H25E
        REG_ATR_AXI4_SLV1_T4_SRC_ADDR_L_ATR_PARAM = &H260
        REG_ATR_AXI4_SLV1_T4_SRC_ADDR_H = &H261
        REG_ATR_AXI4_SLV1_T4_TRSL_ADDR_L = &H262
        REG_ATR_AXI4_SLV1_T4_TRSL_ADDR_H = &H263
        REG_ATR_AXI4_SLV1_T4_TRSL_PARAM = &H264
        REG_ATR_AXI4_SLV1_T4_TRSL_MASK = &H266
        REG_ATR_AXI4_SLV1_T5_SRC_ADDR_L_ATR_PARAM = &H268
        REG_ATR_AXI4_SLV1_T5_SRC_ADDR_H = &H269
        REG_ATR_AXI4_SLV1_T5_TRSL_ADDR_L = &H26A
        REG_ATR_AXI4_SLV1_T5_TRSL_ADDR_H = &H26B
        REG_ATR_AXI4_SLV1_T5_TRSL_PARAM = &H26C
        REG_ATR_AXI4_SLV1_T5_TRSL_MASK = &H26E
        REG_ATR_AXI4_SLV1_T6_SRC_ADDR_L_ATR_PARAM = &H270
        REG_ATR_AXI4_SLV1_T6_SRC_ADDR_H = &H271
        REG_ATR_AXI4_SLV1_T6_TRSL_ADDR_L = &H272
        REG_ATR_AXI4_SLV1_T6_TRSL_ADDR_H = &H273
        REG_ATR_AXI4_SLV1_T6_TRSL_PARAM = &H274
        REG_ATR_AXI4_SLV1_T6_TRSL_MASK = &H276
        REG_ATR_AXI4_SLV1_T7_SRC_ADDR_L_ATR_PARAM = &H278
        REG_ATR_AXI4_SLV1_T7_SRC_ADDR_H = &H279
        REG_ATR_AXI4_SLV1_T7_TRSL_ADDR_L = &H27A
        REG_ATR_AXI4_SLV1_T7_TRSL_ADDR_H = &H27B
        REG_ATR_AXI4_SLV1_T7_TRSL_PARAM = &H27C
        REG_ATR_AXI4_SLV1_T7_TRSL_MASK = &H27E
        REG_ATR_AXI4_SLV2_T0_SRC_ADDR_L_ATR_PARAM = &H280
        REG_ATR_AXI4_SLV2_T0_SRC_ADDR_H = &H281
        REG_ATR_AXI4_SLV2_T0_TRSL_ADDR_L = &H282
        REG_ATR_AXI4_SLV2_T0_TRSL_ADDR_H = &H283
        REG_ATR_AXI4_SLV2_T0_TRSL_PARAM = &H284
        REG_ATR_AXI4_SLV2_T0_TRSL_MASK = &H286
        REG_ATR_AXI4_SLV2_T1_SRC_ADDR_L_ATR_PARAM = &H288
        REG_ATR_AXI4_SLV2_T1_SRC_ADDR_H = &H289
        REG_ATR_AXI4_SLV2_T1_TRSL_ADDR_L = &H28A
        REG_ATR_AXI4_SLV2_T1_TRSL_ADDR_H = &H28B
        REG_ATR_AXI4_SLV2_T1_TRSL_PARAM = &H28C
        REG_ATR_AXI4_SLV2_T1_TRSL_MASK = &H28E
        REG_ATR_AXI4_SLV2_T2_SRC_ADDR_L_ATR_PARAM = &H290
        REG_ATR_AXI4_SLV2_T2_SRC_ADDR_H = &H291
        REG_ATR_AXI4_SLV2_T2_TRSL_ADDR_L = &H292
        REG_ATR_AXI4_SLV2_T2_TRSL_ADDR_H = &H293
        REG_ATR_AXI4_SLV2_T2_TRSL_PARAM = &H294
        REG_ATR_AXI4_SLV2_T2_TRSL_MASK = &H296
        REG_ATR_AXI4_SLV2_T3_SRC_ADDR_L_ATR_PARAM = &H298
        REG_ATR_AXI4_SLV2_T3_SRC_ADDR_H = &H299
        REG_ATR_AXI4_SLV2_T3_TRSL_ADDR_L = &H29A
        REG_ATR_AXI4_SLV2_T3_TRSL_ADDR_H = &H29B
        REG_ATR_AXI4_SLV2_T3_TRSL_PARAM = &H29C
        REG_ATR_AXI4_SLV2_T3_TRSL_MASK = &H29E
        REG_ATR_AXI4_SLV2_T4_SRC_ADDR_L_ATR_PARAM = &H2A0
        REG_ATR_AXI4_SLV2_T4_SRC_ADDR_H = &H2A1
        REG_ATR_AXI4_SLV2_T4_TRSL_ADDR_L = &H2A2
        REG_ATR_AXI4_SLV2_T4_TRSL_ADDR_H = &H2A3
        REG_ATR_AXI4_SLV2_T4_TRSL_PARAM = &H2A4
        REG_ATR_AXI4_SLV2_T4_TRSL_MASK = &H2A6
        REG_ATR_AXI4_SLV2_T5_SRC_ADDR_L_ATR_PARAM = &H2A8
        REG_ATR_AXI4_SLV2_T5_SRC_ADDR_H = &H2A9
        REG_ATR_AXI4_SLV2_T5_TRSL_ADDR_L = &H2AA
        REG_ATR_AXI4_SLV2_T5_TRSL_ADDR_H = &H2AB
        REG_ATR_AXI4_SLV2_T5_TRSL_PARAM = &H2AC
        REG_ATR_AXI4_SLV2_T5_TRSL_MASK = &H2AE
        REG_ATR_AXI4_SLV2_T6_SRC_ADDR_L_ATR_PARAM = &H2B0
        REG_ATR_AXI4_SLV2_T6_SRC_ADDR_H = &H2B1
        REG_ATR_AXI4_SLV2_T6_TRSL_ADDR_L = &H2B2
        REG_ATR_AXI4_SLV2_T6_TRSL_ADDR_H = &H2B3
        REG_ATR_AXI4_SLV2_T6_TRSL_PARAM = &H2B4
        REG_ATR_AXI4_SLV2_T6_TRSL_MASK = &H2B6
        REG_ATR_AXI4_SLV2_T7_SRC_ADDR_L_ATR_PARAM = &H2B8
        REG_ATR_AXI4_SLV2_T7_SRC_ADDR_H = &H2B9
        REG_ATR_AXI4_SLV2_T7_TRSL_ADDR_L = &H2BA
        REG_ATR_AXI4_SLV2_T7_TRSL_ADDR_H = &H2BB
        REG_ATR_AXI4_SLV2_T7_TRSL_PARAM = &H2BC
        REG_ATR_AXI4_SLV2_T7_TRSL_MASK = &H2BE
        ''' <summary>
        ''' Slave 3 is the last block. Its entry 7 mask is &amp;H2FE, the highest value in this
        ''' enum.
        ''' </summary>
        REG_ATR_AXI4_SLV3_T0_SRC_ADDR_L_ATR_PARAM = &H2C0
        REG_ATR_AXI4_SLV3_T0_SRC_ADDR_H = &H2C1
        REG_ATR_AXI4_SLV3_T0_TRSL_ADDR_L = &H2C2
        REG_ATR_AXI4_SLV3_T0_TRSL_ADDR_H = &H2C3
        REG_ATR_AXI4_SLV3_T0_TRSL_PARAM = &H2C4
        REG_ATR_AXI4_SLV3_T0_TRSL_MASK = &H2C6
        REG_ATR_AXI4_SLV3_T1_SRC_ADDR_L_ATR_PARAM = &H2C8
        REG_ATR_AXI4_SLV3_T1_SRC_ADDR_H = &H2C9
        REG_ATR_AXI4_SLV3_T1_TRSL_ADDR_L = &H2CA
        REG_ATR_AXI4_SLV3_T1_TRSL_ADDR_H = &H2CB
        REG_ATR_AXI4_SLV3_T1_TRSL_PARAM = &H2CC
        REG_ATR_AXI4_SLV3_T1_TRSL_MASK = &H2CE
        REG_ATR_AXI4_SLV3_T2_SRC_ADDR_L_ATR_PARAM = &H2D0
        REG_ATR_AXI4_SLV3_T2_SRC_ADDR_H = &H2D1
        REG_ATR_AXI4_SLV3_T2_TRSL_ADDR_L = &H2D2
        REG_ATR_AXI4_SLV3_T2_TRSL_ADDR_H = &H2D3
        REG_ATR_AXI4_SLV3_T2_TRSL_PARAM = &H2D4
        REG_ATR_AXI4_SLV3_T2_TRSL_MASK = &H2D6
        REG_ATR_AXI4_SLV3_T3_SRC_ADDR_L_ATR_PARAM = &H2D8
        REG_ATR_AXI4_SLV3_T3_SRC_ADDR_H = &H2D9
        REG_ATR_AXI4_SLV3_T3_TRSL_ADDR_L = &H2DA
        REG_ATR_AXI4_SLV3_T3_TRSL_ADDR_H = &H2DB
        REG_ATR_AXI4_SLV3_T3_TRSL_PARAM = &H2DC
        REG_ATR_AXI4_SLV3_T3_TRSL_MASK = &H2DE
        REG_ATR_AXI4_SLV3_T4_SRC_ADDR_L_ATR_PARAM = &H2E0
        REG_ATR_AXI4_SLV3_T4_SRC_ADDR_H = &H2E1
        REG_ATR_AXI4_SLV3_T4_TRSL_ADDR_L = &H2E2
        REG_ATR_AXI4_SLV3_T4_TRSL_ADDR_H = &H2E3
        REG_ATR_AXI4_SLV3_T4_TRSL_PARAM = &H2E4
        REG_ATR_AXI4_SLV3_T4_TRSL_MASK = &H2E6
        REG_ATR_AXI4_SLV3_T5_SRC_ADDR_L_ATR_PARAM = &H2E8
        REG_ATR_AXI4_SLV3_T5_SRC_ADDR_H = &H2E9
        REG_ATR_AXI4_SLV3_T5_TRSL_ADDR_L = &H2EA
        REG_ATR_AXI4_SLV3_T5_TRSL_ADDR_H = &H2EB
        REG_ATR_AXI4_SLV3_T5_TRSL_PARAM = &H2EC
        REG_ATR_AXI4_SLV3_T5_TRSL_MASK = &H2EE
        REG_ATR_AXI4_SLV3_T6_SRC_ADDR_L_ATR_PARAM = &H2F0
        REG_ATR_AXI4_SLV3_T6_SRC_ADDR_H = &H2F1
        REG_ATR_AXI4_SLV3_T6_TRSL_ADDR_L = &H2F2
        REG_ATR_AXI4_SLV3_T6_TRSL_ADDR_H = &H2F3
        REG_ATR_AXI4_SLV3_T6_TRSL_PARAM = &H2F4
        REG_ATR_AXI4_SLV3_T6_TRSL_MASK = &H2F6
        REG_ATR_AXI4_SLV3_T7_SRC_ADDR_L_ATR_PARAM = &H2F8
        REG_ATR_AXI4_SLV3_T7_SRC_ADDR_H = &H2F9
        REG_ATR_AXI4_SLV3_T7_TRSL_ADDR_L = &H2FA
        REG_ATR_AXI4_SLV3_T7_TRSL_ADDR_H = &H2FB
        REG_ATR_AXI4_SLV3_T7_TRSL_PARAM = &H2FC
        REG_ATR_AXI4_SLV3_T7_TRSL_MASK = &H2FE
    End Enum
    ''' <summary>
    ''' IsInit is a UInteger rather than a Boolean, so test it against zero instead of comparing it
    ''' with True.
    ''' </summary>
    Friend Structure T_QPCIeBoardLocation
        Public BusID As UInteger                 'Bus location
        Public DevID As UInteger                 'Device location
        Public FctID As UInteger                 'Function location
        Public IsInit As UInteger        'True if BoardInit has already been called
    End Structure

    'Enum to specify the Bar ID
    Friend Enum QPCIE_BAR_T
        QPCIE_BAR_0 = 0
        QPCIE_BAR_1 = 1
        QPCIE_BAR_2 = 2
        QPCIE_BAR_3 = 3
        QPCIE_BAR_4 = 4
        QPCIE_BAR_5 = 5
        QPCIE_MAX_BAR_NB = 6
    End Enum

    'Enum to specify the DMA channel
    Friend Enum QPCIE_DMA_CHANNEL
        QPCIE_DMA0 = 0
        QPCIE_DMA1 = 1
        QPCIE_DMA2 = 2
        QPCIE_DMA3 = 3
        QPCIE_DMA4 = 4
        QPCIE_DMA5 = 5
        QPCIE_DMA6 = 6
        QPCIE_DMA7 = 7
        QPCIE_MAX_DMA = 8
    End Enum

    'Structure to specify all the required information
    Friend Structure T_QPCIeDeviceInfo
        Public VendorID As UInteger                 'Vendor Identifier
        Public DeviceID As UInteger                 'Device Identifier
        Public SubVendorID As UInteger
        Public SubDeviceID As UInteger
        Public ClassCode As UInteger
        Public BusID As UInteger                 'Bus location
        Public DevID As UInteger                 'Device location
        Public FctID As UInteger                 'Function location
        ''' <summary>
        ''' Following the field's comment, the product id is (CULng(DeviceID) &lt;&lt; 16) Or
        ''' VendorID within 32 bits. For example, vendor &amp;H1556 with device 2 gives &amp;H21556.
        ''' </summary>
        Public QPCIEProduct As UInteger          'Pcie product id = vendor id[15:0] + device id[31:16]
        Public QPCIEDma As UInteger              'Pcie int dma id = class code[23:16] + subvendorID[31:16];
        Public QPCIEImpl As UInteger             'Hardware implementation
        Public PCIECap As UInteger
        Public DeviceCap As UInteger             'PCIe device capabilities
        Public DeviceCap_DevicePortType As Byte  'PCIe device port type connected to the PCIe link
        Public DeviceCap_MaxPayloadSizeSupported As Byte 'Maximum PCIe payload size supported by the hardware
        Public DeviceControl As UInteger         'PCIe device control mode
        Public DeviceControl_MaxPayloadSize As Byte 'PCIe payload size enabled (should not exceed the max payload size supported by the hardware)
        Public DeviceStatus As UInteger              'PCIe device status
        Public LinkCap As UInteger                   'PCIe link capabilities
        Public LinkCap_MaxLinkSpeed As Byte          'Maximum PCIe link speed supported by the hardware
        Public LinkCap_MaxLinkWidth As Byte
        Public LinkControl As UInteger               'PCIe link control mode
        Public LinkStatus As UInteger                'PCIe link status
        Public LinkStatus_CurrentLinkSpeed As Byte   'Current PCIe link speed
        Public LinkStatus_NegotiatedLinkWidth As Byte 'Negotiated PCIe link width
        'QPCIE_BAR Information
        Public BarPhysicalAddress() As ULong
        Public BarKernelAddress() As ULong
        Public BarUserAddress() As ULong
        Public BarLength() As UInteger
        ''' <summary>
        ''' BarIsActive and BarIsMemory are indexed by QPCIE_BAR_T, just like the address and length
        ''' arrays above them.
        ''' </summary>
        Public BarIsActive() As Boolean
        Public BarIsMemory() As Boolean
    End Structure
End Module
