Imports System.Math


Partial Public Class ODTable

    Private Sub Table2000()                                           'Hero table

        ' i is UInt16, which covers every index up to &HFFFF, including the loop end of 8447. The
        ' US suffix on the literals below keeps each assignment in UInt16 without a conversion.
        Dim i As UInt16
        ' subindex is a Byte, so no entry here can describe more than 255 data sub-entries. A
        ' constant of 256 or more will not compile, and larger entries would need a wider type
        ' here and in the ReDim and loop bounds.
        Dim subindex As Byte

        'Init all entries to empty
        For i = 8192 To 8447 Step 1
            ' This pass overwrites every entry from &H2000 to &H20FF (8192 to 8447, 256 entries).
            ' It must run before the specific entries below, because running it afterwards would
            ' reset them all to "Empty".
            With Index_LUT(i)
                .Name = "Empty"
                .ObjectCode = OBType.VAR
                .EntrySize = 0
                ' Each empty entry still gets one-slot arrays, so DataType(0) and R_W(0) exist on
                ' every entry in the range, holding Datatype_Null and NoRW.
                ReDim .DataType(0)
                ReDim .R_W(0)
                .DataType(0) = DType.Datatype_Null
                .R_W(0) = R_WType.NoRW
            End With
        Next

        'Now set corresponding data
        i = &H2000US                                            'ClockMiliSecond
        ' Indices not assigned below, such as &H2002 to &H2004 and &H2009 to &H200D, keep the
        ' "Empty" values from the first pass.
        subindex = 2
        With Index_LUT(i)
            .Name = "ClockMiliSecond"                           'OD data check/pseudo code directive
            .ObjectCode = OBType.ARRAY                          'OD data check/pseudo code directive
            ' EntrySize holds the highest sub-index, not the number of slots. Here 2 means the
            ' count at sub-entry 0 plus sub-entries 1 and 2, which is three slots in each array.
            .EntrySize = subindex
            ' ReDim takes the upper bound, not the length. A subindex of 2 therefore gives
            ' DataType and R_W three slots, 0 to 2. Slot 0 describes the sub-entry count, and
            ' slots 1 to subindex describe the data sub-entries.
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            ' Sub-entry 0 is the read-only count. Its type is u16 here but u8 in several later
            ' entries (DriveRevision, LOG_ChSrc[], OpModeArray, LSS_Status, ATErrCodeString_LUT),
            ' so each entry sets it explicitly instead of relying on a shared rule.
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
            .DataType(1) = DType.Datatype_u32
            .R_W(1) = R_WType.RO
            .DataType(2) = DType.Datatype_u32
            .R_W(2) = R_WType.RO
        End With

        i = &H2001US                                            'FirmwareNum
        ' A VAR entry uses subindex 0. Its arrays get a single slot, and that slot describes the
        ' value itself, not a count.
        subindex = 0
        With Index_LUT(i)
            .Name = "FirmwareNum"                               'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
        End With

        i = &H2005US                                            'Assembly Number
        subindex = 0
        With Index_LUT(i)
            .Name = "Assembly Number"                           'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_String
            .R_W(0) = R_WType.RO
        End With

        i = &H2006US                                            'Firmware SVN Number
        subindex = 0
        With Index_LUT(i)
            .Name = "Firmware SVN"                              'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u32
            .R_W(0) = R_WType.RO
        End With

        i = &H2007US                                            'FirmwareCompileDate
        subindex = 0
        With Index_LUT(i)
            .Name = "Firmware Compile Date"                     'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_String
            .R_W(0) = R_WType.RO
        End With

        i = &H2008US                                            'FirmwareCompileTime
        subindex = 0
        With Index_LUT(i)
            .Name = "Firmware Compile Time"                     'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_String
            .R_W(0) = R_WType.RO
        End With

        i = &H200EUS                                            'Hardware Feature revision table
        ' &HFF is 255, the largest value subindex can hold. This entry therefore reaches the limit
        ' the table can describe: 256 slots, 0 through 255, all u16 and read-only.
        subindex = &HFF
        With Index_LUT(i)
            .Name = "Hardware Feature revision table"           'OD data check/pseudo code directive
            .ObjectCode = OBType.ARRAY                          'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
            ' j is an Integer, not a Byte. With subindex at 255, a Byte counter would have to step
            ' to 256 to end the loop, and that overflows under VB's default integer overflow
            ' checking. Keep the loop variable wider than subindex in every loop of this kind.
            For j As Integer = 1 To subindex Step 1
                .DataType(j) = DType.Datatype_u16
                .R_W(j) = R_WType.RO
            Next
        End With

        i = &H200FUS                                               'DriveRevision
        ' 21 sub-entries give 22 slots. The count at slot 0 is u8, while slots 1 to 21 are u16,
        ' all read-only.
        subindex = 21
        With Index_LUT(i)
            .Name = "DriveRevision"                             'OD data check/pseudo code directive
            .ObjectCode = OBType.ARRAY                          'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u8
            .R_W(0) = R_WType.RO
            For j As Integer = 1 To subindex Step 1
                .DataType(j) = DType.Datatype_u16
                .R_W(j) = R_WType.RO
            Next
        End With

        ' These six entries form two groups of three, PT_List[0] at &H2010 to &H2012 and
        ' PT_List[1] at &H2013 to &H2015. In each group, Index and Cmd are RW and Sts is RO.
        ' Changing one group's types or access without the other makes the two lists differ.
        i = &H2010US
        subindex = 0
        With Index_LUT(i)
            .Name = "PT_List[0].Index"                          'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H2011US
        subindex = 0
        With Index_LUT(i)
            .Name = "PT_List[0].Cmd"                            'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H2012US
        subindex = 0
        With Index_LUT(i)
            .Name = "PT_List[0].Sts"                            'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
        End With

        i = &H2013US
        subindex = 0
        With Index_LUT(i)
            .Name = "PT_List[1].Index"                          'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H2014US
        subindex = 0
        With Index_LUT(i)
            .Name = "PT_List[1].Cmd"                            'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H2015US
        subindex = 0
        With Index_LUT(i)
            .Name = "PT_List[1].Sts"                            'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
        End With

        i = &H2020US
        subindex = 0
        With Index_LUT(i)
            .Name = "LOG_FSM"                                   'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H2021US
        subindex = 0
        With Index_LUT(i)
            .Name = "LOG_ChCnt"                                 'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H2022US
        ' Eight u16 channel sources sit in slots 1 to 8, all RW, behind a read-only u8 count in
        ' slot 0. VM1_BP[] below has the same eight RW u16 slots but a u16 count.
        subindex = 8
        With Index_LUT(i)
            .Name = "LOG_ChSrc[]"                               'OD data check/pseudo code directive
            .ObjectCode = OBType.ARRAY                          'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u8
            .R_W(0) = R_WType.RO
            .DataType(1) = DType.Datatype_u16
            .R_W(1) = R_WType.RW
            .DataType(2) = DType.Datatype_u16
            .R_W(2) = R_WType.RW
            .DataType(3) = DType.Datatype_u16
            .R_W(3) = R_WType.RW
            .DataType(4) = DType.Datatype_u16
            .R_W(4) = R_WType.RW
            .DataType(5) = DType.Datatype_u16
            .R_W(5) = R_WType.RW
            .DataType(6) = DType.Datatype_u16
            .R_W(6) = R_WType.RW
            .DataType(7) = DType.Datatype_u16
            .R_W(7) = R_WType.RW
            .DataType(8) = DType.Datatype_u16
            .R_W(8) = R_WType.RW
        End With

        i = &H2023US
        ' One RW u16 sub-entry behind a read-only u16 count, giving arrays of two slots.
        ' LOG_TigCh[] at &H2024 has the same layout.
        subindex = 1
        With Index_LUT(i)
            .Name = "LOG_TigType[]"                             'OD data check/pseudo code directive
            .ObjectCode = OBType.ARRAY                          'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
            .DataType(1) = DType.Datatype_u16
            .R_W(1) = R_WType.RW
        End With

        i = &H2024US
        subindex = 1
        With Index_LUT(i)
            .Name = "LOG_TigCh[]"                               'OD data check/pseudo code directive
            .ObjectCode = OBType.ARRAY                          'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
            .DataType(1) = DType.Datatype_u16
            .R_W(1) = R_WType.RW
        End With

        i = &H2025US
        ' Two RW float sub-entries give three slots. Unlike the other LOG_ entries, the data here
        ' is float, not u16.
        subindex = 2
        With Index_LUT(i)
            .Name = "LOG_TigLvl[]"                              'OD data check/pseudo code directive
            .ObjectCode = OBType.ARRAY                          'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
            .DataType(1) = DType.Datatype_float
            .R_W(1) = R_WType.RW
            .DataType(2) = DType.Datatype_float
            .R_W(2) = R_WType.RW
        End With

        i = &H2026US
        subindex = 0
        With Index_LUT(i)
            .Name = "LOG_PreTrigCnt"                            'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H2027US
        subindex = 0
        With Index_LUT(i)
            .Name = "LOG_ClkDiv"                                'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H2028US
        subindex = 0
        With Index_LUT(i)
            .Name = "LOG_SmplCnt"                               'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H2029US
        subindex = 0
        With Index_LUT(i)
            .Name = "LOG_SmpleDone"                             'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            ' LOG_SmpleDone, LOG_RBStart and LOG_RBIndex are read-only. The other LOG_ VAR entries
            ' in this block are RW.
            .R_W(0) = R_WType.RO
        End With

        i = &H202AUS
        subindex = 0
        With Index_LUT(i)
            .Name = "LOG_RBStart"                               'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
        End With

        i = &H202BUS
        subindex = 0
        With Index_LUT(i)
            .Name = "LOG_RBIndex"                               'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
        End With

        i = &H2040US
        subindex = 0
        With Index_LUT(i)
            .Name = "VM1_FSM"                                   'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H2041US
        subindex = 0
        With Index_LUT(i)
            .Name = "VM1_StepNum"                               'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H2042US
        subindex = 8
        With Index_LUT(i)
            .Name = "VM1_BP[]"                                  'OD data check/pseudo code directive
            .ObjectCode = OBType.ARRAY                          'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
            .DataType(1) = DType.Datatype_u16
            .R_W(1) = R_WType.RW
            .DataType(2) = DType.Datatype_u16
            .R_W(2) = R_WType.RW
            .DataType(3) = DType.Datatype_u16
            .R_W(3) = R_WType.RW
            .DataType(4) = DType.Datatype_u16
            .R_W(4) = R_WType.RW
            .DataType(5) = DType.Datatype_u16
            .R_W(5) = R_WType.RW
            .DataType(6) = DType.Datatype_u16
            .R_W(6) = R_WType.RW
            .DataType(7) = DType.Datatype_u16
            .R_W(7) = R_WType.RW
            .DataType(8) = DType.Datatype_u16
            .R_W(8) = R_WType.RW
        End With

        i = &H2043US
        ' 32 sub-entries give 33 slots, 0 to 32. The loop marks every slot from 1 to 32 as RW i32.
        subindex = 32
        With Index_LUT(i)
            .Name = "VM1_IR[]"                                  'OD data check/pseudo code directive
            .ObjectCode = OBType.ARRAY                          'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
            For j As Integer = 1 To subindex Step 1
                .DataType(j) = DType.Datatype_i32
                .R_W(j) = R_WType.RW
            Next
        End With

        i = &H2044US
        ' Same count as VM1_IR[] (32), but each sub-entry is a float. Keep the two sizes equal if
        ' code relies on matching them slot for slot.
        subindex = 32
        With Index_LUT(i)
            .Name = "VM1_FR[]"                                  'OD data check/pseudo code directive
            .ObjectCode = OBType.ARRAY                          'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
            For j As Integer = 1 To subindex Step 1
                .DataType(j) = DType.Datatype_float
                .R_W(j) = R_WType.RW
            Next
        End With

        i = &H2045US
        subindex = 0
        With Index_LUT(i)
            .Name = "HaveCode"                                 'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
        End With

        i = &H2046US
        subindex = 0
        With Index_LUT(i)
            .Name = "VMFlash_Address"                           'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u32
            ' VMFlash_Address and VMRAM_Address are read-only u32, while VMData_CRC at &H2048 is
            ' the RW u32 in this group.
            .R_W(0) = R_WType.RO
        End With

        i = &H2047US
        subindex = 0
        With Index_LUT(i)
            .Name = "VMRAM_Address"                             'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u32
            .R_W(0) = R_WType.RO
        End With

        i = &H2048US
        subindex = 0
        With Index_LUT(i)
            .Name = "VMData_CRC"                                'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u32
            .R_W(0) = R_WType.RW
        End With

        i = &H2049US
        subindex = 0
        With Index_LUT(i)
            .Name = "CodeType"                              'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
        End With

        i = &H204AUS                                            'VM_Flag_Control
        subindex = 0
        With Index_LUT(i)
            .Name = "VM_Flag"                                   'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H204BUS                                            'ScriptFaultAction
        subindex = 0
        With Index_LUT(i)
            .Name = "VM_FaultAction"                            'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H2050US
        subindex = 0
        With Index_LUT(i)
            .Name = "HB_FSM"                                    'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H2051US                                            'HbChsCount
        subindex = 0
        With Index_LUT(i)
            .Name = "HB_ChCnt"                                  'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H2052US                                            'HbChsIndex
        ' The eight heartbeat channel sources, laid out as LOG_ChSrc[]: slots 1 to 8 RW u16
        ' behind a read-only u8 count.
        subindex = 8
        With Index_LUT(i)
            .Name = "HB_ChSrc[]"                                'OD data check/pseudo code directive
            .ObjectCode = OBType.ARRAY                          'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u8
            .R_W(0) = R_WType.RO
            For j As Integer = 1 To subindex Step 1
                .DataType(j) = DType.Datatype_u16
                .R_W(j) = R_WType.RW
            Next
        End With

        i = &H2053US
        subindex = 2
        With Index_LUT(i)
            ' Two RW u16 sub-entries behind a read-only u16 count.
            .Name = "HB_BeatPeriod[]"                          'OD data check/pseudo code directive
            .ObjectCode = OBType.ARRAY                          'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
            .DataType(1) = DType.Datatype_u16
            .R_W(1) = R_WType.RW
            .DataType(2) = DType.Datatype_u16
            .R_W(2) = R_WType.RW
        End With

        i = &H2054US
        subindex = 0
        With Index_LUT(i)
            .Name = "HB_Buf"                                    'OD data check/pseudo code directive
            ' A RECORD with subindex 0. The whole record is described by one slot of
            ' Datatype_Heartbeat with NoRW, not by per-field sub-entries.
            .ObjectCode = OBType.RECORD                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_Heartbeat
            .R_W(0) = R_WType.NoRW
        End With

        i = &H2060US
        subindex = 0
        With Index_LUT(i)
            .Name = "Do0_Pin_cnt"                                'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
        End With

        i = &H2068US
        subindex = 0
        With Index_LUT(i)
            .Name = "Di0_Pin_cnt"                               'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
        End With

        i = &H2070US
        subindex = 0
        With Index_LUT(i)
            .Name = "DIOData_Output1"                           'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u32
            ' The output word DIOData_Output1 is read-only, while its reference DIOData_Output1Ref
            ' at &H2071 is RW. Both are u32.
            .R_W(0) = R_WType.RO
        End With

        i = &H2071US
        subindex = 0
        With Index_LUT(i)
            .Name = "DIOData_Output1Ref"                        'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u32
            .R_W(0) = R_WType.RW
        End With

        i = &H2078US
        subindex = 0
        With Index_LUT(i)
            .Name = "DIOData_Input1"                           'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u32
            .R_W(0) = R_WType.RO
        End With

        i = &H2080US
        subindex = 0
        With Index_LUT(i)
            .Name = "Output1_Inverse"                           'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u32
            ' Both inverse masks are RW u32, the same width as the input and output words they sit
            ' beside.
            .R_W(0) = R_WType.RW
        End With

        i = &H2088US
        subindex = 0
        With Index_LUT(i)
            .Name = "Input1_Inverse"                           'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u32
            .R_W(0) = R_WType.RW
        End With

        i = &H2090US
        subindex = 0
        With Index_LUT(i)
            .Name = "ExecutePhasing"                            'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            ' The command entries from &H2090 to &H2095 are all RW u16 VARs with no sub-entries.
            .R_W(0) = R_WType.RW
        End With

        i = &H2091US
        subindex = 0
        With Index_LUT(i)
            .Name = "ExecuteHoming"                             'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H2092US
        subindex = 0
        With Index_LUT(i)
            .Name = "EnableAxis"                             'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H2093US
        subindex = 0
        With Index_LUT(i)
            .Name = "MoveToHome"                             'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H2094US
        subindex = 0
        With Index_LUT(i)
            .Name = "ExecuteVM"                              'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H2095US
        subindex = 0
        With Index_LUT(i)
            .Name = "BootSequenceOptionReg"                              'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        'Virtual input of operation mode
        i = &H2098US
        ' Three RW signed 8-bit sub-entries behind a read-only u8 count. This is the only entry
        ' here that uses i8.
        subindex = 3
        With Index_LUT(i)
            .Name = "OpModeArray"
            .ObjectCode = OBType.ARRAY
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u8
            .R_W(0) = R_WType.RO
            .DataType(1) = DType.Datatype_i8
            .R_W(1) = R_WType.RW
            .DataType(2) = DType.Datatype_i8
            .R_W(2) = R_WType.RW
            .DataType(3) = DType.Datatype_i8
            .R_W(3) = R_WType.RW
        End With

        i = &H20A0US
        subindex = 0
        With Index_LUT(i)
            .Name = "Driver Error Record Index"             'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            ' Index and count for the error record tables below are read-only. They are single u16
            ' values, not arrays.
            .R_W(0) = R_WType.RO
        End With

        i = &H20A1US
        subindex = 0
        With Index_LUT(i)
            .Name = "Driver Error Record Count"             'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
        End With

        i = &H20A2US
        ' FIFO, ms and Day at &H20A2 to &H20A4 each use 16 sub-entries and a u16 count. Changing
        ' one size without the others leaves the three tables with different lengths.
        subindex = 16
        With Index_LUT(i)
            .Name = "Driver Error Record FIFO"                 'OD data check/pseudo code directive
            .ObjectCode = OBType.ARRAY                          'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
            For j As Integer = 1 To subindex Step 1
                .DataType(j) = DType.Datatype_u16
                .R_W(j) = R_WType.RO
            Next
        End With

        i = &H20A3US
        subindex = 16
        With Index_LUT(i)
            .Name = "Driver Error Record ms"                 'OD data check/pseudo code directive
            .ObjectCode = OBType.ARRAY                          'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
            For j As Integer = 1 To subindex Step 1
                ' The ms sub-entries are u32, while the FIFO and Day tables use u16. Slot 0 stays
                ' u16 in all three.
                .DataType(j) = DType.Datatype_u32
                .R_W(j) = R_WType.RO
            Next
        End With

        i = &H20A4US
        subindex = 16
        With Index_LUT(i)
            .Name = "Driver Error Record Day"                 'OD data check/pseudo code directive
            .ObjectCode = OBType.ARRAY                          'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
            For j As Integer = 1 To subindex Step 1
                .DataType(j) = DType.Datatype_u16
                .R_W(j) = R_WType.RO
            Next
        End With

        i = &H20B0US
        subindex = 0
        With Index_LUT(i)
            .Name = "ComParam_RS232Baud"                             'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            ' The three ComParam entries are RW u16 VARs.
            .R_W(0) = R_WType.RW
        End With

        i = &H20B1US
        subindex = 0
        With Index_LUT(i)
            .Name = "ComParam_CANBaud"                             'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H20B2US
        subindex = 0
        With Index_LUT(i)
            .Name = "ComParam_CANAddress"                             'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RW
        End With

        i = &H20C0US                                        'LSS status record
        ' subindex 255 makes ReDim allocate 256 slots. All sub-entries below are u8, and only 5
        ' and 8 are RW.
        subindex = 255
        With Index_LUT(i)
            .Name = "LSS_Status"                           'OD data check/pseudo code directive
            .ObjectCode = OBType.RECORD                         'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u8
            .R_W(0) = R_WType.RO
            .DataType(1) = DType.Datatype_u8
            .R_W(1) = R_WType.RO
            .DataType(2) = DType.Datatype_u8
            .R_W(2) = R_WType.RO
            .DataType(3) = DType.Datatype_u8
            .R_W(3) = R_WType.RO
            .DataType(4) = DType.Datatype_u8
            .R_W(4) = R_WType.RO
            .DataType(5) = DType.Datatype_u8
            .R_W(5) = R_WType.RW
            .DataType(6) = DType.Datatype_u8
            .R_W(6) = R_WType.RO
            .DataType(7) = DType.Datatype_u8
            .R_W(7) = R_WType.RO
            .DataType(8) = DType.Datatype_u8
            .R_W(8) = R_WType.RW
        End With

        i = &H20C1US                                        'CANopen NMT state of FSA
        subindex = 0
        With Index_LUT(i)
            .Name = "NMT_FSA_state"                           'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u8
            .R_W(0) = R_WType.RO
        End With

        i = &H20E1US                                        'ESC_Write
        subindex = 64
        With Index_LUT(i)
            .Name = "ESC_WRITE"                                 'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u16
            .R_W(0) = R_WType.RO
            For j As Integer = 1 To subindex Step 1
                .DataType(j) = DType.Datatype_u16
                .R_W(j) = R_WType.RW
            Next
        End With

        i = &H20E2US                                        'ESC_Read
        subindex = 1
        With Index_LUT(i)
            .Name = "ESC_READ"                                 'OD data check/pseudo code directive
            .ObjectCode = OBType.VAR                            'OD data check/pseudo code directive
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_DOMAIN
            .R_W(0) = R_WType.RO
        End With

        i = &H20F0US                                        ' Error code string lookup table
        ' 255 read-only String sub-entries behind a u8 count. The Integer loop variable lets the
        ' loop reach 255 without overflowing subindex's Byte range.
        subindex = 255
        With Index_LUT(i)
            .Name = "ATErrCodeString_LUT"                   'OD data check/pseudo code directive
            .ObjectCode = OBType.ARRAY
            .EntrySize = subindex
            ReDim .DataType(subindex)
            ReDim .R_W(subindex)
            .DataType(0) = DType.Datatype_u8
            .R_W(0) = R_WType.RO
            For j As Integer = 1 To subindex Step 1
                .DataType(j) = DType.Datatype_String
                .R_W(j) = R_WType.RO
            Next
        End With

    End Sub
End Class
