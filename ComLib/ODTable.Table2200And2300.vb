' Fills the 0x2200–0x23FF blocks of the shared Index_LUT table with entry descriptors: a display
' name, an object code, an element count and a data type and access right for each slot. Each of
' the two private subs first resets all 256 indices of its block to an "Empty" placeholder, then
' overwrites the indices it defines, so any index it does not name keeps the placeholder. Every
' defined entry gets DataType and R_W arrays with EntrySize + 1 slots: slot 0 is set on its own,
' and slots 1 to EntrySize share one type and one access right. Table2200 describes two runs of
' typed value arrays. Table2300 describes single-value control entries, 32 consecutive buffer
' entries built in a loop, and several bulk-typed arrays. Both subs only write into Index_LUT,
' which must already have elements at these indices.
Partial Public Class ODTable

    ''' <summary>
    ''' Builds the 0x2200 block: two runs of five array entries (0x2200–0x2204 and 0x2208–0x220C)
    ''' that hold u16, i16, u32, i32 and float elements in that order. Within each run, the 16-bit
    ''' element types get 128 slots and the 32-bit types get 64.
    ''' </summary>
    Private Sub Table2200()
        ' loop1 holds the index currently being described, and SubNum holds its element count;
        ' both are reused for every entry below.
        Dim loop1 As UInt16
        Dim SubNum As Byte
        ' Resets all 256 indices 0x2200–0x22FF first, because the specific entries below overwrite
        ' some of them. Indices 0x2205–0x2207 and 0x220D–0x22FF are never overwritten and stay
        ' "Empty" with one Null, no-access slot. If this loop ran after the definitions, it would
        ' wipe them out.
        For index As UInt16 = &H2200 To &H22FF
            With Index_LUT(index)
                .Name = "Empty"
                .ObjectCode = OBType.VAR
                .EntrySize = 0
                ' Leaves exactly one slot (index 0), which matches EntrySize = 0, so code reading
                ' a placeholder sees a single entry and no element slots.
                ReDim .DataType(0), .R_W(0)
                .DataType(0) = DType.Datatype_Null
                .R_W(0) = R_WType.NoRW
            End With
        Next
        '----------------------------------------------------------------------
        'index 2200  PT_Stack[0]
        '----------------------------------------------------------------------
        loop1 = &H2200
        ' The Decimal literal is stored in the Byte SubNum, giving 128. It sets both EntrySize and
        ' the upper bound of the arrays below.
        SubNum = 128D
        Index_LUT(loop1).Name = "PT_Stack[0]"
        Index_LUT(loop1).ObjectCode = OBType.VAR
        Index_LUT(loop1).EntrySize = SubNum
        ' ReDim (0 To SubNum) allocates SubNum + 1 slots: for 128 that is 129 slots, numbered 0 to
        ' 128. Element slots therefore start at 1, and slot 0 stays separate.
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        ' Slot 0 is read-only and typed on its own, here u16, regardless of the element type used
        ' in slots 1 onward.
        Index_LUT(loop1).DataType(0) = DType.Datatype_u16
        Index_LUT(loop1).R_W(0) = R_WType.RO
        ' Every element slot 1..SubNum gets the same type and is read-write. The loop is
        ' inclusive, so with SubNum = 128 it writes slots 1 to 128.
        For index As Integer = 1 To SubNum
            Index_LUT(loop1).DataType(index) = DType.Datatype_u16
            Index_LUT(loop1).R_W(index) = R_WType.RW
        Next
        '----------------------------------------------------------------------
        'index 2201  PT_Stack[1]
        '----------------------------------------------------------------------
        loop1 = &H2201
        SubNum = 128D
        Index_LUT(loop1).Name = "PT_Stack[0]"
        Index_LUT(loop1).ObjectCode = OBType.VAR
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        Index_LUT(loop1).DataType(0) = DType.Datatype_u16
        Index_LUT(loop1).R_W(0) = R_WType.RO
        For index As Integer = 1 To SubNum
            ' Same layout as 0x2200 except that the element slots are signed 16-bit.
            Index_LUT(loop1).DataType(index) = DType.Datatype_i16
            Index_LUT(loop1).R_W(index) = R_WType.RW
        Next
        '----------------------------------------------------------------------
        'index 2202  PT_Stack[2]
        '----------------------------------------------------------------------
        loop1 = &H2202
        ' The 32-bit element types use half as many slots (64) as the 16-bit types above.
        SubNum = 64D
        Index_LUT(loop1).Name = "PT_Stack[0]"
        Index_LUT(loop1).ObjectCode = OBType.VAR
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        Index_LUT(loop1).DataType(0) = DType.Datatype_u16
        Index_LUT(loop1).R_W(0) = R_WType.RO
        For index As Integer = 1 To SubNum
            Index_LUT(loop1).DataType(index) = DType.Datatype_u32
            Index_LUT(loop1).R_W(index) = R_WType.RW
        Next
        '----------------------------------------------------------------------
        'index 2203  PT_Stack[3]
        '----------------------------------------------------------------------
        loop1 = &H2203
        SubNum = 64D
        Index_LUT(loop1).Name = "PT_Stack[0]"
        Index_LUT(loop1).ObjectCode = OBType.VAR
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        ' Unlike its neighbours, this entry gives slot 0 the u8 type; slot 0 is still read-only.
        Index_LUT(loop1).DataType(0) = DType.Datatype_u8
        Index_LUT(loop1).R_W(0) = R_WType.RO
        For index As Integer = 1 To SubNum
            Index_LUT(loop1).DataType(index) = DType.Datatype_i32
            Index_LUT(loop1).R_W(index) = R_WType.RW
        Next
        '----------------------------------------------------------------------
        'index 2204  PT_Stack[4]
        '----------------------------------------------------------------------
        loop1 = &H2204
        SubNum = 64D
        Index_LUT(loop1).Name = "PT_Stack[0]"
        Index_LUT(loop1).ObjectCode = OBType.VAR
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        Index_LUT(loop1).DataType(0) = DType.Datatype_u16
        Index_LUT(loop1).R_W(0) = R_WType.RO
        For index As Integer = 1 To SubNum
            ' Float elements also use 64 slots, the same as the other 32-bit entries.
            Index_LUT(loop1).DataType(index) = DType.Datatype_float
            Index_LUT(loop1).R_W(index) = R_WType.RW
        Next

        '***********************************************************************
        'index 2208  PT_Stack[8]
        '***********************************************************************
        loop1 = &H2208
        ' The run that starts here repeats the 0x2200–0x2204 pattern: u16 and i16 with 128 slots,
        ' then u32, i32 and float with 64 slots, each with a u16 read-only slot 0.
        SubNum = 128D
        Index_LUT(loop1).Name = "PT_Stack[1]"
        Index_LUT(loop1).ObjectCode = OBType.VAR
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        Index_LUT(loop1).DataType(0) = DType.Datatype_u16
        Index_LUT(loop1).R_W(0) = R_WType.RO
        For index As Integer = 1 To SubNum
            Index_LUT(loop1).DataType(index) = DType.Datatype_u16
            Index_LUT(loop1).R_W(index) = R_WType.RW
        Next
        '----------------------------------------------------------------------
        'index 2209  PT_Stack[9]
        '----------------------------------------------------------------------
        loop1 = &H2209
        SubNum = 128D
        Index_LUT(loop1).Name = "PT_Stack[1]"
        Index_LUT(loop1).ObjectCode = OBType.VAR
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        Index_LUT(loop1).DataType(0) = DType.Datatype_u16
        Index_LUT(loop1).R_W(0) = R_WType.RO
        For index As Integer = 1 To SubNum
            Index_LUT(loop1).DataType(index) = DType.Datatype_i16
            Index_LUT(loop1).R_W(index) = R_WType.RW
        Next
        '----------------------------------------------------------------------
        'index 220A  PT_Stack[A]
        '----------------------------------------------------------------------
        loop1 = &H220A
        SubNum = 64D
        Index_LUT(loop1).Name = "PT_Stack[1]"
        Index_LUT(loop1).ObjectCode = OBType.VAR
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        Index_LUT(loop1).DataType(0) = DType.Datatype_u16
        Index_LUT(loop1).R_W(0) = R_WType.RO
        For index As Integer = 1 To SubNum
            Index_LUT(loop1).DataType(index) = DType.Datatype_u32
            Index_LUT(loop1).R_W(index) = R_WType.RW
        Next
        '----------------------------------------------------------------------
        'index 220B  PT_Stack[B]
        '----------------------------------------------------------------------
        loop1 = &H220B
        SubNum = 64D
        Index_LUT(loop1).Name = "PT_Stack[1]"
        Index_LUT(loop1).ObjectCode = OBType.VAR
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        Index_LUT(loop1).DataType(0) = DType.Datatype_u16
        Index_LUT(loop1).R_W(0) = R_WType.RO
        For index As Integer = 1 To SubNum
            Index_LUT(loop1).DataType(index) = DType.Datatype_i32
            Index_LUT(loop1).R_W(index) = R_WType.RW
        Next
        '----------------------------------------------------------------------
        'index 220C  PT_Stack[C]
        '----------------------------------------------------------------------
        loop1 = &H220C
        SubNum = 64D
        Index_LUT(loop1).Name = "PT_Stack[1]"
        Index_LUT(loop1).ObjectCode = OBType.VAR
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        Index_LUT(loop1).DataType(0) = DType.Datatype_u16
        Index_LUT(loop1).R_W(0) = R_WType.RO
        For index As Integer = 1 To SubNum
            Index_LUT(loop1).DataType(index) = DType.Datatype_float
            Index_LUT(loop1).R_W(index) = R_WType.RW
        Next

    End Sub

    ''' <summary>
    ''' Builds the 0x2300 block. It holds two groups of four single-value entries, a generated run
    ''' of LOGRB buffer entries, two sample arrays, a 17-element table and two segment arrays.
    ''' </summary>
    Private Sub Table2300()
        Dim loop1 As UInt16
        Dim SubNum As Byte

        ' Resets the whole 0x2300–0x23FF block before the definitions, just as Table2200 does.
        ' Gaps such as 0x2324–0x232F, 0x2335–0x237F and 0x2384–0x23FF keep the "Empty"
        ' placeholder.
        For index As UInt16 = &H2300 To &H23FF
            With Index_LUT(index)
                .Name = "Empty"
                .ObjectCode = OBType.VAR
                .EntrySize = 0
                ReDim .DataType(0), .R_W(0)
                .DataType(0) = DType.Datatype_Null
                .R_W(0) = R_WType.NoRW
            End With
        Next
        '----------------------------------------------------------------------
        'index 2300  LOGRB_Read_StartIndex
        '----------------------------------------------------------------------
        loop1 = &H2300
        ' SubNum = 0 marks a single-value entry. The ReDim below makes one slot, so only slot 0
        ' carries the type and access right. Unlike the array entries, this slot 0 is read-write.
        SubNum = 0D
        Index_LUT(loop1).Name = "LOGRB_Read StartIndex"
        Index_LUT(loop1).ObjectCode = OBType.VAR
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        Index_LUT(loop1).DataType(0) = DType.Datatype_u16
        Index_LUT(loop1).R_W(0) = R_WType.RW
        '----------------------------------------------------------------------
        'index 2301  LOGRB_Read_Count
        '----------------------------------------------------------------------
        loop1 = &H2301
        SubNum = 0D
        Index_LUT(loop1).Name = "LOGRB_Read_Cnt"
        Index_LUT(loop1).ObjectCode = OBType.VAR
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        Index_LUT(loop1).DataType(0) = DType.Datatype_u16
        Index_LUT(loop1).R_W(0) = R_WType.RW
        '----------------------------------------------------------------------
        'index 2302  LOGRB_Read_NowIndex
        '----------------------------------------------------------------------
        loop1 = &H2302
        SubNum = 0D
        Index_LUT(loop1).Name = "LOGRB_Read_NowIndex"
        Index_LUT(loop1).ObjectCode = OBType.VAR
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        Index_LUT(loop1).DataType(0) = DType.Datatype_u16
        Index_LUT(loop1).R_W(0) = R_WType.RW
        '----------------------------------------------------------------------
        'index 2303  LOGRB_Read_Function
        '----------------------------------------------------------------------
        loop1 = &H2303
        SubNum = 0D
        Index_LUT(loop1).Name = "LOGRB_Read_Func"
        Index_LUT(loop1).ObjectCode = OBType.VAR
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        ' This slot-0 type is not used by any other entry in this file. The entry is read-only,
        ' while the other three entries in the group are read-write.
        Index_LUT(loop1).DataType(0) = DType.Datatype_LOG
        Index_LUT(loop1).R_W(0) = R_WType.RO
        '----------------------------------------------------------------------
        'index 2304  log_read buffer
        '----------------------------------------------------------------------
        SubNum = 128D
        ' loop1 starts at 0x2304 and advances once per pass, so the loop fills a run of
        ' consecutive indices.
        loop1 = &H2304
        ' The "/" operator divides as Double: 4096 / 128 = 32.0, and minus 1 gives 31, so 32
        ' passes fill indices 0x2304 to 0x2323. A different SubNum changes the count; for example,
        ' 64 would give 64 entries and reach past 0x2330, where the later entries would overwrite
        ' the overlap.
        For index As Integer = 0 To (4096 / SubNum - 1)
            ' All 32 generated entries get the same name and layout, so only their index tells
            ' them apart.
            Index_LUT(loop1).Name = "LOGRB"
            Index_LUT(loop1).ObjectCode = OBType.ARRAY
            Index_LUT(loop1).EntrySize = SubNum
            ' Each buffer entry has 129 slots: a read-only u16 slot 0 and 128 read-write u32
            ' elements.
            ReDim Index_LUT(loop1).DataType(0 To SubNum)
            ReDim Index_LUT(loop1).R_W(0 To SubNum)
            Index_LUT(loop1).DataType(0) = DType.Datatype_u16
            Index_LUT(loop1).R_W(0) = R_WType.RO
            For index2 As Integer = 1 To SubNum
                Index_LUT(loop1).DataType(index2) = DType.Datatype_u32
                Index_LUT(loop1).R_W(index2) = R_WType.RW
            Next
            ' The increment must stay inside the outer loop. Without it, all 32 passes would
            ' rewrite 0x2304.
            loop1 += 1US
        Next
        '----------------------------------------------------------------------
        'index 2330  LOG_SmplRB
        '----------------------------------------------------------------------
        SubNum = 128D
        loop1 = &H2330
        Index_LUT(loop1).Name = "LOG_SmplRB_1"
        Index_LUT(loop1).ObjectCode = OBType.ARRAY
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        ' The two sample arrays use a u8 slot 0 and 128 read-write bulk elements. The two entries
        ' differ only in their index and name.
        Index_LUT(loop1).DataType(0) = DType.Datatype_u8
        Index_LUT(loop1).R_W(0) = R_WType.RO
        For index As Integer = 1 To SubNum
            Index_LUT(loop1).DataType(index) = DType.Datatype_bulk
            Index_LUT(loop1).R_W(index) = R_WType.RW
        Next
        '----------------------------------------------------------------------
        'index 2331  LOG_SmplRB
        '----------------------------------------------------------------------
        SubNum = 128D
        loop1 = &H2331
        Index_LUT(loop1).Name = "LOG_SmplRB_2"
        Index_LUT(loop1).ObjectCode = OBType.ARRAY
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        Index_LUT(loop1).DataType(0) = DType.Datatype_u8
        Index_LUT(loop1).R_W(0) = R_WType.RO
        For index As Integer = 1 To SubNum
            Index_LUT(loop1).DataType(index) = DType.Datatype_bulk
            Index_LUT(loop1).R_W(index) = R_WType.RW
        Next
        '----------------------------------------------------------------------
        'index 2332  EMTable
        '----------------------------------------------------------------------
        SubNum = 17
        ' Seventeen elements give 18 slots (0 to 17). This is the only array in the file whose
        ' element count is not a power of two.
        loop1 = &H2332
        Index_LUT(loop1).Name = "LOG_EMTable"
        Index_LUT(loop1).ObjectCode = OBType.ARRAY
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        Index_LUT(loop1).DataType(0) = DType.Datatype_u16
        Index_LUT(loop1).R_W(0) = R_WType.RO
        For index As Integer = 1 To SubNum
            Index_LUT(loop1).DataType(index) = DType.Datatype_bulk
            ' Here the element slots are read-only as well, unlike the read-write bulk slots of
            ' 0x2330 and 0x2331.
            Index_LUT(loop1).R_W(index) = R_WType.RO
        Next
        '----------------------------------------------------------------------
        'index 2333 Segment_VMCode 1
        '----------------------------------------------------------------------
        SubNum = 128D
        ' The two segment arrays use the same 128-slot bulk layout as the sample arrays, but their
        ' element slots are read-only.
        loop1 = &H2333
        Index_LUT(loop1).Name = "Segment_VMCode_1"
        Index_LUT(loop1).ObjectCode = OBType.ARRAY
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        Index_LUT(loop1).DataType(0) = DType.Datatype_u8
        Index_LUT(loop1).R_W(0) = R_WType.RO
        For index As Integer = 1 To SubNum
            Index_LUT(loop1).DataType(index) = DType.Datatype_bulk
            Index_LUT(loop1).R_W(index) = R_WType.RO
        Next
        '----------------------------------------------------------------------
        'index 2334 Segment_VMCode 2
        '----------------------------------------------------------------------
        SubNum = 128D
        loop1 = &H2334
        Index_LUT(loop1).Name = "Segment_VMCode_2"
        Index_LUT(loop1).ObjectCode = OBType.ARRAY
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        Index_LUT(loop1).DataType(0) = DType.Datatype_u8
        Index_LUT(loop1).R_W(0) = R_WType.RO
        For index As Integer = 1 To SubNum
            Index_LUT(loop1).DataType(index) = DType.Datatype_bulk
            Index_LUT(loop1).R_W(index) = R_WType.RO
        Next
        '----------------------------------------------------------------------
        'index 2380  Script_Write_StartIndex
        '----------------------------------------------------------------------
        loop1 = &H2380
        ' The 0x2380–0x2383 group mirrors 0x2300–0x2303: three read-write u16 single values, then
        ' one entry with its own slot-0 type.
        SubNum = 0D
        Index_LUT(loop1).Name = "Script_Write_StartIndex"
        Index_LUT(loop1).ObjectCode = OBType.VAR
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        Index_LUT(loop1).DataType(0) = DType.Datatype_u16
        Index_LUT(loop1).R_W(0) = R_WType.RW
        '----------------------------------------------------------------------
        'index 2381  Script_Write_Count
        '----------------------------------------------------------------------
        loop1 = &H2381
        SubNum = 0D
        Index_LUT(loop1).Name = "Script_Write_Cnt"
        Index_LUT(loop1).ObjectCode = OBType.VAR
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        Index_LUT(loop1).DataType(0) = DType.Datatype_u16
        Index_LUT(loop1).R_W(0) = R_WType.RW
        '----------------------------------------------------------------------
        'index 2382  Script_Write_NowIndex
        '----------------------------------------------------------------------
        loop1 = &H2382
        SubNum = 0D
        Index_LUT(loop1).Name = "Script_Write_NowIndex"
        Index_LUT(loop1).ObjectCode = OBType.VAR
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        Index_LUT(loop1).DataType(0) = DType.Datatype_u16
        Index_LUT(loop1).R_W(0) = R_WType.RW
        '----------------------------------------------------------------------
        'index 2383  Script_Write_Function
        '----------------------------------------------------------------------
        loop1 = &H2383
        SubNum = 0D
        Index_LUT(loop1).Name = "Script_Write_Function"
        Index_LUT(loop1).ObjectCode = OBType.VAR
        Index_LUT(loop1).EntrySize = SubNum
        ReDim Index_LUT(loop1).DataType(0 To SubNum)
        ReDim Index_LUT(loop1).R_W(0 To SubNum)
        ' Unlike 0x2303, this last entry is read-write.
        Index_LUT(loop1).DataType(0) = DType.Datatype_Script
        Index_LUT(loop1).R_W(0) = R_WType.RW

    End Sub

End Class
