' Fills the 0x3200 to 0x32FF block of the shared Index_LUT table with metadata for each index.
' Each entry gets a display name, an object code (VAR, RECORD or ARRAY), the highest subindex in
' EntrySize, and two parallel arrays, DataType and R_W, that give the type and access of each
' subindex. Table3200 first marks all 256 indexes of the block as Null, no-access placeholders,
' then overwrites the indexes it defines one at a time, so any index it does not name stays a
' placeholder. Every definition follows one pattern: set odIndex and maxSub, write the header
' fields, ReDim both arrays to maxSub, then assign every slot. VAR entries use only slot 0, while
' RECORD and ARRAY entries hold a read-only slot 0 ahead of their members in slots 1 to maxSub.
' The method only writes into Index_LUT, so Index_LUT must already reach past 0x32FF before it
' runs.
Option Explicit On
Option Strict On

Partial Public Class ODTable

    ''' <summary>
    ''' Private and parameterless, so only code inside ODTable, including its other partial parts,
    ''' can run it. Every write replaces a name, an object code, a size or a whole array rather than
    ''' appending, so running it a second time leaves the block in the same state as one run.
    ''' </summary>
    Private Sub Table3200()

        ' Index of the entry being defined. UShort is the same type as the placeholder loop
        ' counter and covers the whole 0x0000 to 0xFFFF index space, so every index in this block
        ' fits.
        Dim odIndex As UShort
        ' Highest subindex of the current entry, not the number of slots: ReDim X(maxSub) creates
        ' maxSub + 1 slots, so 0 gives one slot and 3 gives slots 0 to 3. As a Byte it tops out at
        ' 255, which is the value HmErrCodeString_LUT uses.
        Dim maxSub As Byte

        'reserve 0x3200~0x32FF for Auxiliary Device ( Auxiliary Reference input, Position feedback input and Force/current feedback input
        For ix As UShort = &H3200 To &H32FF
            ' The loop runs 256 times, from 0x3200 through 0x32FF. After the last pass ix steps to
            ' 0x3300, which still fits in a UShort, so the loop ends without an overflow. Each
            ' pass resets one index to the same placeholder shape.
            With Index_LUT(ix)
                ' Indexes that no later definition overwrites keep this name. For example, 0x320B
                ' to 0x320E sit between AuxEnc entries and Motor_Resolution_Definition and are
                ' never redefined, so they remain Empty with a Null type and no access.
                .Name = "Empty"
                .ObjectCode = OBType.VAR
                ' Zero means the placeholder has only subindex 0, which matches the one-slot
                ' arrays allocated next.
                .EntrySize = 0
                ' ReDim without Preserve discards any array already held here, so an earlier run
                ' or an older layout at this index cannot leave extra subindex slots behind.
                ReDim .DataType(0)
                ReDim .R_W(0)
                ' Null type and NoRW access mark slot 0 as carrying no data. Both are set
                ' explicitly because a freshly ReDimmed enum array starts at the enum's zero
                ' value, which need not be either of these members.
                .DataType(0) = DType.Datatype_Null
                .R_W(0) = R_WType.NoRW
            End With
        Next

        'Auxiliary reference input source mode
        odIndex = &H3200
        ' From here on, each definition overwrites a placeholder written by the loop above. The
        ' loop has to stay first: moving it after the definitions would reset every one of them to
        ' Empty.
        maxSub = 0
        ' Names are stored exactly as written, including spaces, dots, brackets and mixed case, so
        ' any lookup by name has to match the literal text.
        Index_LUT(odIndex).Name = "AuxRefEnable"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        ' EntrySize receives the highest subindex rather than a slot count, so a VAR entry reports
        ' 0 even though it holds one value. To visit all slots, a reader loops from 0 to EntrySize
        ' inclusive.
        Index_LUT(odIndex).EntrySize = maxSub
        ' Both arrays are sized from the same maxSub, which keeps DataType and R_W parallel: slot
        ' n of one describes the same subindex as slot n of the other in every definition below.
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        ' AuxRefEnable is signed 16-bit while AuxRefMode next is unsigned 16-bit. The width is the
        ' same, so two raw bytes fit either one, but the raw pattern 0xFFFF reads as -1 here and
        ' as 65535 there.
        Index_LUT(odIndex).DataType(0) = DType.Datatype_i16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3201
        maxSub = 0
        Index_LUT(odIndex).Name = "AuxRefMode"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Encoder decode / multiplier
        odIndex = &H3202
        maxSub = 0
        Index_LUT(odIndex).Name = "AuxEncMlt"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        ' The encoder multiplier and the divisor at 0x3203 are both signed 32-bit, with a range of
        ' -2147483648 to 2147483647. The table sets only type and access and puts no further limit
        ' on the values.
        Index_LUT(odIndex).DataType(0) = DType.Datatype_i32
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3203
        maxSub = 0
        Index_LUT(odIndex).Name = "AuxEncDiv"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_i32
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'transform voltage to position offset
        odIndex = &H3204
        maxSub = 0
        Index_LUT(odIndex).Name = "Volt2PosMlt"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        ' The four Volt2 entries from 0x3204 to 0x3207 share one shape: a single float in slot 0
        ' with read-write access, so each is written and read as one float value.
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3205
        maxSub = 0
        Index_LUT(odIndex).Name = "Volt2VelMlt"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3206
        maxSub = 0
        Index_LUT(odIndex).Name = "Volt2CurMlt"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3207
        maxSub = 0
        Index_LUT(odIndex).Name = "Volt2RefDeadband"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Auxiliary filter coefficient, 0-1 value. default=1 means no filter
        odIndex = &H3208
        maxSub = 0
        Index_LUT(odIndex).Name = "AuxLPFCoeffee"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u32
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Auxiliary function bits, the low two select the aux encoder reference mode
        odIndex = &H3209
        maxSub = 0
        Index_LUT(odIndex).Name = "AuxIntFunction"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        ' The whole u16 bit field sits in one subindex, so changing any single bit through this
        ' entry means writing all sixteen bits together.
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H320A
        maxSub = 0
        Index_LUT(odIndex).Name = "MCP1_CF_AuxEncMlt2nd "
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        ' Same signed 32-bit type as AuxEncMlt at 0x3202, which makes 0x320A the last entry
        ' defined before the Empty gap that ends at 0x320E.
        Index_LUT(odIndex).DataType(0) = DType.Datatype_i32
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'parameter of motor resolution
        odIndex = &H320F
        ' First structured entry in the block: maxSub 3 gives four slots, 0 to 3, with slot 0 a
        ' read-only u8 and slots 1 to 3 the members set below.
        maxSub = 3
        Index_LUT(odIndex).Name = "Motor_Resolution_Definition"
        Index_LUT(odIndex).ObjectCode = OBType.RECORD
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u8
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        ' These two loops use fixed bounds instead of maxSub, which makes slot 1 u16 and slots 2
        ' and 3 u32. Raising maxSub without widening the second loop would leave the new slots at
        ' the enum's zero value; lowering it below 3 would make the loop index past the array end
        ' and throw IndexOutOfRangeException.
        For ix As Integer = 1 To 1
            Index_LUT(odIndex).DataType(ix) = DType.Datatype_u16
            Index_LUT(odIndex).R_W(ix) = R_WType.RW
        Next
        For ix As Integer = 2 To 3
            Index_LUT(odIndex).DataType(ix) = DType.Datatype_u32
            Index_LUT(odIndex).R_W(ix) = R_WType.RW
        Next

        'motor specification
        odIndex = &H3210
        maxSub = 0
        ' 0x3210 to 0x3214 are plain VAR entries whose names share the MotorSpec. prefix. The dot
        ' is only part of the name text and not a structure in the table, so each value is
        ' addressed by its own index at subindex 0.
        Index_LUT(odIndex).Name = "MotorSpec.EncRes"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u32
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3211
        maxSub = 0
        Index_LUT(odIndex).Name = "MotorSpec.LoadMass"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3212
        maxSub = 0
        Index_LUT(odIndex).Name = "MotorSpec.Resistance"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3213
        maxSub = 0
        Index_LUT(odIndex).Name = "MotorSpec.Inductance"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3214
        maxSub = 0
        Index_LUT(odIndex).Name = "MotorSpec.KBEMF"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3215
        ' maxSub 2 gives slots 0 to 2, and the slots are set one by one because the member widths
        ' differ: slot 1 is u32 and slot 2 is u16. A reader has to take each slot's type from
        ' DataType rather than assume one type for the whole record.
        maxSub = 2
        Index_LUT(odIndex).Name = "Motor_Pole_Pitch_Parameter"
        Index_LUT(odIndex).ObjectCode = OBType.RECORD
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u8
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        Index_LUT(odIndex).DataType(1) = DType.Datatype_u32
        Index_LUT(odIndex).R_W(1) = R_WType.RW
        Index_LUT(odIndex).DataType(2) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(2) = R_WType.RW

        odIndex = &H3216
        maxSub = 4
        ' Every slot of this record is RO, the four float members included, so the table lists no
        ' writable subindex for this index.
        Index_LUT(odIndex).Name = "Motor_winding_phase_UVW_resistance"
        Index_LUT(odIndex).ObjectCode = OBType.RECORD
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u8
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        Index_LUT(odIndex).DataType(1) = DType.Datatype_float
        Index_LUT(odIndex).R_W(1) = R_WType.RO
        Index_LUT(odIndex).DataType(2) = DType.Datatype_float
        Index_LUT(odIndex).R_W(2) = R_WType.RO
        Index_LUT(odIndex).DataType(3) = DType.Datatype_float
        Index_LUT(odIndex).R_W(3) = R_WType.RO
        Index_LUT(odIndex).DataType(4) = DType.Datatype_float
        Index_LUT(odIndex).R_W(4) = R_WType.RO

        'Autotuner offsets
        odIndex = &H3220
        maxSub = 0
        ' 0x3220 to 0x3228 are nine single-float read-write VAR entries, in three groups of three:
        ' offsets, set frequencies and max frequencies, each group ordered position, velocity,
        ' current.
        Index_LUT(odIndex).Name = "Autotuner.PosOffset"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3221
        maxSub = 0
        Index_LUT(odIndex).Name = "Autotuner.VelOffset"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3222
        maxSub = 0
        Index_LUT(odIndex).Name = "Autotuner.CurOffset"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Excitation Signal Parameter
        'Position Excitation Frequency    unit:HZ
        odIndex = &H3223
        maxSub = 0
        ' Stored as float, so a fractional frequency such as 0.5 fits without any integer scaling.
        Index_LUT(odIndex).Name = "Autotuner.PosSetFreq"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Velocity fs
        odIndex = &H3224
        maxSub = 0
        Index_LUT(odIndex).Name = "Autotuner.VelSetFreq"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Current fs
        odIndex = &H3225
        maxSub = 0
        Index_LUT(odIndex).Name = "Autotuner.CurSetFreq"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3226
        maxSub = 0
        Index_LUT(odIndex).Name = "Autotuner.PosMaxFreq"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3227
        maxSub = 0
        Index_LUT(odIndex).Name = "Autotuner.VelMaxFreq"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3228
        maxSub = 0
        Index_LUT(odIndex).Name = "Autotuner.CurMaxFreq"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'CurKp
        odIndex = &H3230
        maxSub = 0
        ' 0x3230 to 0x3235 are single-float read-write VAR entries, so a writer encodes each of
        ' these gains and limits as a float, not as a scaled integer.
        Index_LUT(odIndex).Name = "CtrlLoop.CurKp"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'CurKi
        odIndex = &H3231
        maxSub = 0
        Index_LUT(odIndex).Name = "CtrlLoop.CurKi"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'CurKpRFF--CurKp Resistive Feed-forward gain
        odIndex = &H3232
        maxSub = 0
        Index_LUT(odIndex).Name = "CtrlLoop.CurKpRFF"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'CurKpBEMF
        odIndex = &H3233
        maxSub = 0
        Index_LUT(odIndex).Name = "CtrlLoop.CurKpBEMF"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3234
        maxSub = 0
        Index_LUT(odIndex).Name = "CtrlLoop.CurGSFactor"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3235
        maxSub = 0
        Index_LUT(odIndex).Name = "Regen. Break current limit"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Position loop cycle in microseconds
        odIndex = &H3236
        maxSub = 0
        ' Read-only u32: unlike the read-write gains around it, the table gives this entry no
        ' write access. With the microsecond unit noted above, a value of 125 would mean eight
        ' position-loop cycles per millisecond.
        Index_LUT(odIndex).Name = "CtrlLoop.PosLoopCycle"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u32
        Index_LUT(odIndex).R_W(0) = R_WType.RO

        ' 0x3237 and 0x3238 are never defined and stay placeholders. This gain is u32, unlike the
        ' float gains around it, so writers must encode it as an unsigned integer.
        odIndex = &H3239
        maxSub = 0
        Index_LUT(odIndex).Name = "CtrlLoop.PrflVelKpFF"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u32
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H323A
        maxSub = 0
        ' After the u32 at 0x3239, the two velocity entries at 0x323A and 0x323B go back to float
        ' read-write.
        Index_LUT(odIndex).Name = "CtrlLoop.VelKpVI"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H323B
        maxSub = 0
        Index_LUT(odIndex).Name = "CtrlLoop.VelKPAI"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Current Loop Offset
        odIndex = &H323C
        ' Marked ARRAY rather than RECORD, though the layout is filled the same way: slot 0 is an
        ' RO u8, and slots 1 to 3 are read-write floats. The table fields are the same for both
        ' kinds, and ObjectCode is the only field that records the difference.
        maxSub = 3
        Index_LUT(odIndex).Name = "CtrlLoop.CurOffsets"
        Index_LUT(odIndex).ObjectCode = OBType.ARRAY
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u8
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        Index_LUT(odIndex).DataType(1) = DType.Datatype_float
        Index_LUT(odIndex).R_W(1) = R_WType.RW
        Index_LUT(odIndex).DataType(2) = DType.Datatype_float
        Index_LUT(odIndex).R_W(2) = R_WType.RW
        Index_LUT(odIndex).DataType(3) = DType.Datatype_float
        Index_LUT(odIndex).R_W(3) = R_WType.RW

        'Current Loop Offset velocity limit
        odIndex = &H323D
        ' maxSub 2 allocates slots 0 to 2, and both members in slots 1 and 2 are signed 32-bit
        ' read-write.
        maxSub = 2
        Index_LUT(odIndex).Name = "CtrlLoop.CurOffsetVelLim"
        Index_LUT(odIndex).ObjectCode = OBType.ARRAY
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u8
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        Index_LUT(odIndex).DataType(1) = DType.Datatype_i32
        Index_LUT(odIndex).R_W(1) = R_WType.RW
        Index_LUT(odIndex).DataType(2) = DType.Datatype_i32
        Index_LUT(odIndex).R_W(2) = R_WType.RW

        'Notch Filter count
        odIndex = &H3240
        maxSub = 0
        ' u16 read-write count entry. It is a separate index from the filter groups that follow,
        ' and this method does not link its value to how many groups are defined.
        Index_LUT(odIndex).Name = "FltVel2Cur.Cnt"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Notch Filter Center frequency
        odIndex = &H3241
        maxSub = 0
        ' Each filter group takes three consecutive indexes, Freq, Damping and Type, in that
        ' order. Group n starts at 0x3241 + 3n, so group 2 starts at 0x3247. A fourth group would
        ' start at 0x324A, which Filter_Depth already uses.
        Index_LUT(odIndex).Name = "FltVel2Cur[0].Freq"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Notch filter Damping
        odIndex = &H3242
        maxSub = 0
        Index_LUT(odIndex).Name = "FltVel2Cur[0].Damping"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Notch Filter Type
        odIndex = &H3243
        maxSub = 0
        ' Type is a u16 selector, unlike the float Freq and Damping of the same group, so it is
        ' written as an integer.
        Index_LUT(odIndex).Name = "FltVel2Cur[0].Type"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Notch Filter Center frequency
        odIndex = &H3244
        maxSub = 0
        Index_LUT(odIndex).Name = "FltVel2Cur[1].Freq"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Notch filter Damping
        odIndex = &H3245
        maxSub = 0
        Index_LUT(odIndex).Name = "FltVel2Cur[1].Damping"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Notch Filter Type
        odIndex = &H3246
        maxSub = 0
        ' Same u16 read-write selector as FltVel2Cur[0].Type, three indexes further on.
        Index_LUT(odIndex).Name = "FltVel2Cur[1].Type"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Notch Filter Center frequency
        odIndex = &H3247
        maxSub = 0
        Index_LUT(odIndex).Name = "FltVel2Cur[2].Freq"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Notch filter Damping
        odIndex = &H3248
        maxSub = 0
        Index_LUT(odIndex).Name = "FltVel2Cur[2].Damping"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Notch Filter Type
        odIndex = &H3249
        maxSub = 0
        Index_LUT(odIndex).Name = "FltVel2Cur[2].Type"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Notch Filter depth
        odIndex = &H324A
        maxSub = 3
        ' Three float read-write members in slots 1 to 3, the same count as the filter groups
        ' defined above, with the usual read-only u8 in slot 0.
        Index_LUT(odIndex).Name = "Filter_Depth"
        Index_LUT(odIndex).ObjectCode = OBType.ARRAY
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u8
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        Index_LUT(odIndex).DataType(1) = DType.Datatype_float
        Index_LUT(odIndex).R_W(1) = R_WType.RW
        Index_LUT(odIndex).DataType(2) = DType.Datatype_float
        Index_LUT(odIndex).R_W(2) = R_WType.RW
        Index_LUT(odIndex).DataType(3) = DType.Datatype_float
        Index_LUT(odIndex).R_W(3) = R_WType.RW

        'Vel PL VI Gain
        odIndex = &H3250
        maxSub = 7
        ' The three sets at 0x3250 to 0x3252 each hold seven float read-write members in slots 1
        ' to 7. maxSub 7 therefore gives eight slots per set, and every slot is assigned one line
        ' at a time.
        Index_LUT(odIndex).Name = "VelPosPISet[0]"
        Index_LUT(odIndex).ObjectCode = OBType.ARRAY
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u8
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        Index_LUT(odIndex).DataType(1) = DType.Datatype_float
        Index_LUT(odIndex).R_W(1) = R_WType.RW
        Index_LUT(odIndex).DataType(2) = DType.Datatype_float
        Index_LUT(odIndex).R_W(2) = R_WType.RW
        Index_LUT(odIndex).DataType(3) = DType.Datatype_float
        Index_LUT(odIndex).R_W(3) = R_WType.RW
        Index_LUT(odIndex).DataType(4) = DType.Datatype_float
        Index_LUT(odIndex).R_W(4) = R_WType.RW
        Index_LUT(odIndex).DataType(5) = DType.Datatype_float
        Index_LUT(odIndex).R_W(5) = R_WType.RW
        Index_LUT(odIndex).DataType(6) = DType.Datatype_float
        Index_LUT(odIndex).R_W(6) = R_WType.RW
        Index_LUT(odIndex).DataType(7) = DType.Datatype_float
        Index_LUT(odIndex).R_W(7) = R_WType.RW

        'Vel PL VI Gain
        odIndex = &H3251
        maxSub = 7
        ' Second set, same seven-float read-write member layout as 0x3250, one index higher.
        Index_LUT(odIndex).Name = "VelPosPISet[1]"
        Index_LUT(odIndex).ObjectCode = OBType.ARRAY
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        Index_LUT(odIndex).DataType(1) = DType.Datatype_float
        Index_LUT(odIndex).R_W(1) = R_WType.RW
        Index_LUT(odIndex).DataType(2) = DType.Datatype_float
        Index_LUT(odIndex).R_W(2) = R_WType.RW
        Index_LUT(odIndex).DataType(3) = DType.Datatype_float
        Index_LUT(odIndex).R_W(3) = R_WType.RW
        Index_LUT(odIndex).DataType(4) = DType.Datatype_float
        Index_LUT(odIndex).R_W(4) = R_WType.RW
        Index_LUT(odIndex).DataType(5) = DType.Datatype_float
        Index_LUT(odIndex).R_W(5) = R_WType.RW
        Index_LUT(odIndex).DataType(6) = DType.Datatype_float
        Index_LUT(odIndex).R_W(6) = R_WType.RW
        Index_LUT(odIndex).DataType(7) = DType.Datatype_float
        Index_LUT(odIndex).R_W(7) = R_WType.RW

        'Vel PL VI Gain
        odIndex = &H3252
        maxSub = 7
        Index_LUT(odIndex).Name = "VelPosPISet[2]"
        Index_LUT(odIndex).ObjectCode = OBType.ARRAY
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        Index_LUT(odIndex).DataType(1) = DType.Datatype_float
        Index_LUT(odIndex).R_W(1) = R_WType.RW
        Index_LUT(odIndex).DataType(2) = DType.Datatype_float
        Index_LUT(odIndex).R_W(2) = R_WType.RW
        Index_LUT(odIndex).DataType(3) = DType.Datatype_float
        Index_LUT(odIndex).R_W(3) = R_WType.RW
        Index_LUT(odIndex).DataType(4) = DType.Datatype_float
        Index_LUT(odIndex).R_W(4) = R_WType.RW
        Index_LUT(odIndex).DataType(5) = DType.Datatype_float
        Index_LUT(odIndex).R_W(5) = R_WType.RW
        Index_LUT(odIndex).DataType(6) = DType.Datatype_float
        Index_LUT(odIndex).R_W(6) = R_WType.RW
        Index_LUT(odIndex).DataType(7) = DType.Datatype_float
        Index_LUT(odIndex).R_W(7) = R_WType.RW

        '''' CtrlFunc ''''''''''''''''''''''''''
        odIndex = &H3258
        maxSub = 0
        ' One u16 bit field in one subindex, so changing a single flag through this entry means
        ' writing the whole 16-bit word.
        Index_LUT(odIndex).Name = "CtrlLoop.CtrlBits"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3259
        maxSub = 0
        Index_LUT(odIndex).Name = "VelGSFactor"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Operation mode
        odIndex = &H325E
        maxSub = 0
        Index_LUT(odIndex).Name = "OPMode"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'VtMode purely for VT mode.
        odIndex = &H325F
        maxSub = 0
        Index_LUT(odIndex).Name = "VTMode"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Gain Switch Selection
        odIndex = &H3260
        maxSub = 0
        ' 0x3260 to 0x3264 are all u16 read-write VAR entries. The mode, source, blend period,
        ' delay and third period share this type, so each period tops out at 65535 in its own
        ' unit.
        Index_LUT(odIndex).Name = "GainSwitchMode"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Gain Switch Source
        odIndex = &H3261
        maxSub = 0
        Index_LUT(odIndex).Name = "GainSwtSrc"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3262
        maxSub = 0
        Index_LUT(odIndex).Name = "GainSwtBlndPrd"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3263
        maxSub = 0
        Index_LUT(odIndex).Name = "GainSwtDelay"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3264
        maxSub = 0
        Index_LUT(odIndex).Name = "GainSwt3rdPrd"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Gain Swt variables
        odIndex = &H3265
        maxSub = 4
        ' Levels and the hysteresis entry at 0x3266 both have maxSub 4 and i32 read-write members,
        ' so their member slots 1 to 4 line up one to one.
        Index_LUT(odIndex).Name = "GainSwtLvl"
        Index_LUT(odIndex).ObjectCode = OBType.ARRAY
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_i16
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        Index_LUT(odIndex).DataType(1) = DType.Datatype_i32
        Index_LUT(odIndex).R_W(1) = R_WType.RW
        Index_LUT(odIndex).DataType(2) = DType.Datatype_i32
        Index_LUT(odIndex).R_W(2) = R_WType.RW
        Index_LUT(odIndex).DataType(3) = DType.Datatype_i32
        Index_LUT(odIndex).R_W(3) = R_WType.RW
        Index_LUT(odIndex).DataType(4) = DType.Datatype_i32
        Index_LUT(odIndex).R_W(4) = R_WType.RW

        'Gain Swt variables
        odIndex = &H3266
        maxSub = 4
        ' Same four i32 read-write members as GainSwtLvl, with a read-only u8 in slot 0.
        Index_LUT(odIndex).Name = "GainSwtHyst"
        Index_LUT(odIndex).ObjectCode = OBType.ARRAY
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u8
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        Index_LUT(odIndex).DataType(1) = DType.Datatype_i32
        Index_LUT(odIndex).R_W(1) = R_WType.RW
        Index_LUT(odIndex).DataType(2) = DType.Datatype_i32
        Index_LUT(odIndex).R_W(2) = R_WType.RW
        Index_LUT(odIndex).DataType(3) = DType.Datatype_i32
        Index_LUT(odIndex).R_W(3) = R_WType.RW
        Index_LUT(odIndex).DataType(4) = DType.Datatype_i32
        Index_LUT(odIndex).R_W(4) = R_WType.RW

        'Cogging compensator
        odIndex = &H3270
        ' u16, u16 and u32 subentries: subindex 3 is wider than 1 and 2. Subindexes 4 to 6 are
        ' the test move's length, velocity and acceleration in counts, i32.
        maxSub = 6
        Index_LUT(odIndex).Name = "Cogging_Compensator_Parameter"
        Index_LUT(odIndex).ObjectCode = OBType.RECORD
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u8
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        Index_LUT(odIndex).DataType(1) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(1) = R_WType.RW
        Index_LUT(odIndex).DataType(2) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(2) = R_WType.RW
        Index_LUT(odIndex).DataType(3) = DType.Datatype_u32
        Index_LUT(odIndex).R_W(3) = R_WType.RW
        ' This loop runs to maxSub, so raising maxSub extends the run of i32 members on its own.
        ' Slots 1 to 3 are set separately beforehand because their types differ from the rest.
        For ix As Integer = 4 To maxSub
            Index_LUT(odIndex).DataType(ix) = DType.Datatype_i32
            Index_LUT(odIndex).R_W(ix) = R_WType.RW
        Next

        odIndex = &H3271
        maxSub = 4
        ' Every slot of this record is RO, including the u16, the two floats and the u32 member,
        ' so the table gives no write access at this index.
        Index_LUT(odIndex).Name = "Cogging_Compensator_Data"
        Index_LUT(odIndex).ObjectCode = OBType.RECORD
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u8
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        Index_LUT(odIndex).DataType(1) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(1) = R_WType.RO
        Index_LUT(odIndex).DataType(2) = DType.Datatype_float
        Index_LUT(odIndex).R_W(2) = R_WType.RO
        Index_LUT(odIndex).DataType(3) = DType.Datatype_float
        Index_LUT(odIndex).R_W(3) = R_WType.RO
        Index_LUT(odIndex).DataType(4) = DType.Datatype_u32
        Index_LUT(odIndex).R_W(4) = R_WType.RO

        odIndex = &H3272
        ' Twelve float read-write coefficients in slots 1 to 12. Because the loop runs to maxSub,
        ' the arrays hold 13 slots and a new maxSub carries straight through.
        maxSub = 12
        Index_LUT(odIndex).Name = "Cogging_Compensator_Harmonic_Parameter"
        Index_LUT(odIndex).ObjectCode = OBType.ARRAY
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u8
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        For ix As Integer = 1 To maxSub
            Index_LUT(odIndex).DataType(ix) = DType.Datatype_float
            Index_LUT(odIndex).R_W(ix) = R_WType.RW
        Next

        'commutation initialization
        odIndex = &H3280
        maxSub = 0
        ' 0x3280 to 0x3289 are mostly single VAR entries of mixed types, u16, float and i32, with
        ' one 64-member array at 0x3286 in the middle.
        Index_LUT(odIndex).Name = "Commut_IniMode"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3281
        maxSub = 0
        Index_LUT(odIndex).Name = "Commut_IniTCur"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3282
        maxSub = 0
        Index_LUT(odIndex).Name = "Commut_IniTime"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3283
        maxSub = 0
        Index_LUT(odIndex).Name = "Commut_CfgBits"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3284
        maxSub = 0
        Index_LUT(odIndex).Name = "Commut_HallSource"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3285
        maxSub = 0
        Index_LUT(odIndex).Name = "Commut_CntPerCycle"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Commut_Hall2Theta_LUT
        odIndex = &H3286
        ' 64 float slots plus slot 0 make 65 in all. The loop below uses the literal 64 rather
        ' than maxSub, so the two must change together: lowering maxSub alone would make the loop
        ' index past the end and throw IndexOutOfRangeException, and raising it alone would leave
        ' the extra slots at the enum's zero value.
        maxSub = 64
        Index_LUT(odIndex).Name = "Commut_Hall2Theta_LUT"
        Index_LUT(odIndex).ObjectCode = OBType.ARRAY
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_i16
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        For ix As Integer = 1 To 64
            Index_LUT(odIndex).DataType(ix) = DType.Datatype_float
            Index_LUT(odIndex).R_W(ix) = R_WType.RW
        Next

        'AbsEncSTZeroOffset-----------------------------------------------------------------------------------------------------------------------
        odIndex = &H3287
        maxSub = 0
        Index_LUT(odIndex).Name = "Commut_AbsEncSTZeroOffset"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        ' Signed 32-bit, so this offset can be negative.
        Index_LUT(odIndex).DataType(0) = DType.Datatype_i32
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3288
        maxSub = 0
        Index_LUT(odIndex).Name = "Commut_SinCosTheta2ElecThetaRatio"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        ' Ratio stored as an unsigned 16-bit integer, 0 to 65535, while the matching offset at
        ' 0x3289 is a float.
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3289
        maxSub = 0
        Index_LUT(odIndex).Name = "Commut_SinCosTheta2ElecThetaOffset"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Current Loop
        odIndex = &H328D
        maxSub = 0
        ' 0x328D to 0x3294 hold current limits and protection settings. 0x3292 and 0x3294 are u16
        ' and every other entry in that span is float, so the type has to be checked per index.
        Index_LUT(odIndex).Name = "Current_Limit_Section_F32"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H328E
        maxSub = 0
        Index_LUT(odIndex).Name = "Continuous_Current_F32"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H328F
        maxSub = 0
        Index_LUT(odIndex).Name = "Peak_Current_F32"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'CtrlFunc_CurI2TPrd
        odIndex = &H3290
        maxSub = 0
        ' Despite ending in Prd like 0x3292 and 0x3294, this entry is float, not u16.
        Index_LUT(odIndex).Name = "CtrlFunc_CurI2TPrd"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'CtrlFunc_CurErrWdw
        odIndex = &H3291
        maxSub = 0
        Index_LUT(odIndex).Name = "CtrlFunc_CurErrWdw"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'CtrlFunc_CurErrPrd
        odIndex = &H3292
        maxSub = 0
        Index_LUT(odIndex).Name = "CtrlFunc_CurErrPrd"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'CtrlFunc_HrdStpCur
        odIndex = &H3293
        maxSub = 0
        Index_LUT(odIndex).Name = "CtrlFunc_HrdStpCur"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'CtrlFunc_HrdStpPrd
        odIndex = &H3294
        maxSub = 0
        Index_LUT(odIndex).Name = "CtrlFunc_HrdStpPrd"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        '''''''''''''''''''''''''''''''''''''' MCP Control Function '''''''''''''''''''''''''''''''''''''''''''''
        'MCP_CtrlReg: Volt2Vel , Cur2Vel , Pos2Vel , Pos2Cur ' stores last tuner configuration.
        odIndex = &H3295
        maxSub = 0
        Index_LUT(odIndex).Name = "MCP_CtrlFunc_CtrlReg"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3296
        maxSub = 0
        ' u16 read-write, so the sample count can go up to 65535. 0x3297 is never defined and
        ' stays Empty.
        Index_LUT(odIndex).Name = "MCP_CtrlFunc_BoxCarSmplCnt"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'MCP variables
        odIndex = &H3298
        maxSub = 0
        ' Three neighbouring entries of three different types: float current here, u32 velocity at
        ' 0x3299 and u16 period at 0x329A.
        Index_LUT(odIndex).Name = "MtrStuckCur"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H3299
        maxSub = 0
        Index_LUT(odIndex).Name = "MtrStuckVel"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u32
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H329A
        maxSub = 0
        Index_LUT(odIndex).Name = "MtrStuckPrd"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Back Position
        odIndex = &H329B
        maxSub = 0
        ' The name contains a space and is stored verbatim. The entry itself is a u32 read-write
        ' VAR.
        Index_LUT(odIndex).Name = "Back Position"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u32
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Back period
        odIndex = &H329C
        maxSub = 0
        Index_LUT(odIndex).Name = "Back Period "
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Position out of range parameter
        odIndex = &H329D
        maxSub = 2
        ' maxSub 2 gives slots 0 to 2. Both members are signed 32-bit read-write, so each bound
        ' can be negative.
        Index_LUT(odIndex).Name = "PosOPP"
        Index_LUT(odIndex).ObjectCode = OBType.ARRAY
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        Index_LUT(odIndex).DataType(1) = DType.Datatype_i32
        Index_LUT(odIndex).R_W(1) = R_WType.RW
        Index_LUT(odIndex).DataType(2) = DType.Datatype_i32
        Index_LUT(odIndex).R_W(2) = R_WType.RW

        'Velocity over speed protection
        odIndex = &H329E
        maxSub = 0
        Index_LUT(odIndex).Name = "VelOVP"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u32
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Limit switch options
        odIndex = &H32A0
        maxSub = 0
        ' The three option entries from 0x32A0 to 0x32A2 are signed 16-bit read-write, covering
        ' -32768 to 32767.
        Index_LUT(odIndex).Name = "FwdLimit Option"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_i16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H32A1
        maxSub = 0
        Index_LUT(odIndex).Name = "BwdLimit Option"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_i16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H32A2
        maxSub = 0
        Index_LUT(odIndex).Name = "HardStop Option"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_i16
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Braking
        odIndex = &H32A8
        maxSub = 0
        ' 0x32A8 to 0x32AA are u32 read-write VAR entries, so these velocity thresholds and the
        ' timeout are unsigned.
        Index_LUT(odIndex).Name = "Breaking shutdown velocity"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u32
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Trigger Holding Break when velocity below threshold.
        odIndex = &H32A9
        maxSub = 0
        Index_LUT(odIndex).Name = "Holding break threshold velocity"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u32
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        odIndex = &H32AA
        maxSub = 0
        Index_LUT(odIndex).Name = "Holding break timeout"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u32
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        '#####################################################################################################################################################################
        ' Homing
        odIndex = &H32C0
        maxSub = 0
        ' 0x32C0 to 0x32C3 are all read-only u16, HmCfgBits included, so the table gives none of
        ' these four homing entries write access.
        Index_LUT(odIndex).Name = "HmStsBits"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RO

        odIndex = &H32C1
        maxSub = 0
        Index_LUT(odIndex).Name = "HmCfgBits"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RO

        odIndex = &H32C2
        maxSub = 0
        Index_LUT(odIndex).Name = "HmFSM"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RO

        'Homing error code: None , driver disable , pins active low , IO not on , Counter problem , Power UP, etc.
        odIndex = &H32C3
        maxSub = 0
        Index_LUT(odIndex).Name = "HmErrCode"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(0) = R_WType.RO

        'HmErrCodeString_LUT
        odIndex = &H32C4
        ' 255 is the largest value a Byte holds, so this entry uses the full subindex range and
        ' its arrays get 256 slots. The loop counter is an Integer: a Byte counter would overflow
        ' on the step after 255, and Visual Basic checks integer overflow by default and throws
        ' OverflowException.
        maxSub = 255
        Index_LUT(odIndex).Name = "HmErrCodeString_LUT"
        Index_LUT(odIndex).ObjectCode = OBType.ARRAY
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u8
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        For ix As Integer = 1 To maxSub
            ' Slots 1 to 255 are read-only String entries, the only String-typed subindexes
            ' defined in this block.
            Index_LUT(odIndex).DataType(ix) = DType.Datatype_String
            Index_LUT(odIndex).R_W(ix) = R_WType.RO
        Next

        'The forward and backward bound positions used for detection during homing.
        odIndex = &H32C8
        maxSub = 0
        ' Both bound positions, here and at 0x32C9, are signed 32-bit and read-only, so either
        ' bound can be negative but neither can be written.
        Index_LUT(odIndex).Name = "HrdStpFwdPos"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_i32
        Index_LUT(odIndex).R_W(0) = R_WType.RO

        odIndex = &H32C9
        maxSub = 0
        Index_LUT(odIndex).Name = "HrdStpBwdPos"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_i32
        Index_LUT(odIndex).R_W(0) = R_WType.RO

        odIndex = &H32CC
        maxSub = 0
        ' Unlike the read-only bound positions just before it, this float entry is read-write.
        Index_LUT(odIndex).Name = "HrdStpCur"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'HmMethodIdxLim
        odIndex = &H32CF
        ' Two signed 8-bit members, -128 to 127, both read-only like slot 0, so no slot of this
        ' array can be written.
        maxSub = 2
        Index_LUT(odIndex).Name = "HmMethodIdxLim"
        Index_LUT(odIndex).ObjectCode = OBType.ARRAY
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u8
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        For ix As Integer = 1 To maxSub
            Index_LUT(odIndex).DataType(ix) = DType.Datatype_i8
            Index_LUT(odIndex).R_W(ix) = R_WType.RO
        Next

        'DeadTime miscellaneous
        'Dead time can cause current oscillation under light load.
        odIndex = &H32E0
        maxSub = 0
        ' Magnitude and the threshold at 0x32E1 are both single-float read-write VAR entries.
        Index_LUT(odIndex).Name = "DeadTime_Compensation_Magnitude"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'DeadTimeCmpTh
        odIndex = &H32E1
        maxSub = 0
        Index_LUT(odIndex).Name = "DeadTime_Compensation_Threshold"
        Index_LUT(odIndex).ObjectCode = OBType.VAR
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_float
        Index_LUT(odIndex).R_W(0) = R_WType.RW

        'Over temperature protection
        odIndex = &H32F0
        ' maxSub 4 gives slots 0 to 4. Slot 1 is a float with RO access, slot 2 is u16 read-write,
        ' and slots 3 and 4 are float read-write through the loop below.
        maxSub = 4
        Index_LUT(odIndex).Name = "Over_Temperature_Protection"
        Index_LUT(odIndex).ObjectCode = OBType.RECORD
        Index_LUT(odIndex).EntrySize = maxSub
        ReDim Index_LUT(odIndex).DataType(maxSub)
        ReDim Index_LUT(odIndex).R_W(maxSub)
        Index_LUT(odIndex).DataType(0) = DType.Datatype_u8
        Index_LUT(odIndex).R_W(0) = R_WType.RO
        Index_LUT(odIndex).DataType(1) = DType.Datatype_float
        Index_LUT(odIndex).R_W(1) = R_WType.RO
        Index_LUT(odIndex).DataType(2) = DType.Datatype_u16
        Index_LUT(odIndex).R_W(2) = R_WType.RW
        ' The loop bound 4 is a literal rather than maxSub, so changing maxSub means changing this
        ' bound as well, or the loop will index past the array end or leave new slots at the
        ' enum's zero value.
        For ix As Integer = 3 To 4
            Index_LUT(odIndex).DataType(ix) = DType.Datatype_float
            Index_LUT(odIndex).R_W(ix) = R_WType.RW
        Next

    End Sub

End Class
