' Fills the Index_LUT descriptors for object indexes 12544 to 12799 (0x3100 to 0x31FF). Table3100
' first resets all 256 slots to an "Empty" placeholder, then overwrites the slots it defines.
' These are grouped as setpoints, loop data, homing, phasing, testing mode and encoder settings.
' Each descriptor holds a name, an object code (VAR, ARRAY or RECORD), an EntrySize equal to the
' highest subindex, and two parallel arrays, DataType and R_W, indexed by subindex. The
' placeholder pass must come first, and Table3100 only writes Index_LUT, never reading a value
' back.
Partial Public Class ODTable

  'MCD1 Custom OD Table
  Private Sub Table3100()

    ' i is UInt16 so it can hold the slot numbers 12544 to 12799 in the reset loop. It is reused
    ' later as the subindex counter in the ARRAY and RECORD loops, where it reaches at most 255.
    Dim i As UInt16

    'Vuoto default
    For i = 12544 To 12799
      ' Every slot from 12544 (0x3100) through 12799 (0x31FF) becomes a VAR named "Empty" with one
      ' subindex of null type and no access. Slots not redefined below, such as 12545 to 12575
      ' (0x3101 to 0x311F), keep this placeholder, so a lookup there still finds consistent
      ' one-element arrays.
      With Index_LUT(i)
        .Name = "Empty"
        .ObjectCode = OBType.VAR
        ' EntrySize holds the highest subindex, not a count of subindexes, so 0 here pairs with
        ' the one-element arrays made by ReDim(0).
        .EntrySize = 0
        ' ReDim with upper bound 0 yields one element. DataType and R_W are parallel arrays
        ' indexed by subindex, and each definition below sizes both with the same bound.
        ReDim .DataType(0)
        ReDim .R_W(0)
        .DataType(0) = DType.Datatype_Null
        .R_W(0) = R_WType.NoRW
      End With
    Next i

    ' idx is the slot in Index_LUT and equals the object index written in decimal. The hex in each
    ' comment is the same number, e.g. 12576 = 0x3100 + 0x20 = 0x3120.
    Dim idx As UInt16
    ' subIdx is the highest subindex of the entry being defined. It is stored in EntrySize and
    ' used as the ReDim upper bound, so subIdx n gives n + 1 slots, counting subindex 0.
    Dim subIdx As Byte

    '3100 MCD1 ExtEnableIgnore
    idx = 12544 : subIdx = 0 'UInt16
    ' Each definition follows the same order: name, object code, highest subindex, reallocation of
    ' both arrays, then type and access for each subindex. The ReDim must come before any DataType
    ' or R_W write for the entry.
    Index_LUT(idx).Name = "MCD1 ExtEnableIgnore"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ' ReDim without Preserve replaces the placeholder arrays, so the Null and NoRW values from the
    ' reset loop are dropped. Each subindex up to subIdx is then assigned explicitly; an
    ' unassigned one would hold the zero value of its enum type.
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u16
    Index_LUT(idx).R_W(0) = R_WType.RW

    'General - Currents
    '3120 SetPoint VqRef
    idx = 12576 : subIdx = 0 'float
    ' 0x3120 to 0x3128 (12576 to 12584) are single-value VARs. 0x3120, 0x3121, 0x3122 and 0x3125
    ' are read-write; the other five are read-only.
    Index_LUT(idx).Name = "SetPoint VqRef"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_float
    Index_LUT(idx).R_W(0) = R_WType.RW
    '3121 SetPoint VdRef
    idx = 12577 : subIdx = 0 'float
    Index_LUT(idx).Name = "SetPoint VdRef"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_float
    Index_LUT(idx).R_W(0) = R_WType.RW
    '3122 SetPoint IdRefSoft
    idx = 12578 : subIdx = 0 'float
    Index_LUT(idx).Name = "SetPoint IdRefSoft"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_float
    Index_LUT(idx).R_W(0) = R_WType.RW
    '3123 SetPoint IqRefAux
    idx = 12579 : subIdx = 0 'float
    Index_LUT(idx).Name = "SetPoint IqRefAux"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_float
    Index_LUT(idx).R_W(0) = R_WType.RO
    '3124 SetPoint VelRefAux
    idx = 12580 : subIdx = 0 'i32
    ' The velocity and position setpoints here are typed i32, while the current and voltage
    ' setpoints around them are float.
    Index_LUT(idx).Name = "SetPoint VelRefAux"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_i32
    Index_LUT(idx).R_W(0) = R_WType.RO
    '3125 SetPoint PosRefAux
    idx = 12581 : subIdx = 0 'i32
    Index_LUT(idx).Name = "SetPoint PosRefAux"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_i32
    Index_LUT(idx).R_W(0) = R_WType.RW
    '3126 SetPoint IqTgt
    idx = 12582 : subIdx = 0 'float
    Index_LUT(idx).Name = "SetPoint IqTgt"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_float
    Index_LUT(idx).R_W(0) = R_WType.RO
    '3127 SetPoint IdTgt
    idx = 12583 : subIdx = 0 'float
    Index_LUT(idx).Name = "SetPoint IdTgt"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_float
    Index_LUT(idx).R_W(0) = R_WType.RO
    '3128 SetPoint VelTgt
    idx = 12584 : subIdx = 0 'i32
    Index_LUT(idx).Name = "SetPoint VelTgt"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_i32
    Index_LUT(idx).R_W(0) = R_WType.RO
    '3140 Aux. Vel zero condition
    idx = 12608 : subIdx = 2
    ' 12608 = 0x3100 + 0x40 = 0x3140 is a RECORD with subindexes 0 to 2, so ReDim(2) gives three
    ' elements. They are a read-only u8 at 0, then a writable u16 and a writable u32.
    Index_LUT(idx).Name = "Aux. Vel zero condition"
    Index_LUT(idx).ObjectCode = OBType.RECORD
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    ' Subindex 0 of every RECORD and ARRAY in this table is u8 and read-only; only the subindexes
    ' after it vary.
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    Index_LUT(idx).DataType(1) = DType.Datatype_u16
    Index_LUT(idx).R_W(1) = R_WType.RW
    Index_LUT(idx).DataType(2) = DType.Datatype_u32
    Index_LUT(idx).R_W(2) = R_WType.RW

    'Advanced Loop Information
    '3150 Loop VqDmd
    idx = 12624 : subIdx = 0 'float
    ' The loop information group, 12624 to 12634 (0x3150 to 0x315A), holds eleven read-only VARs
    ' of mixed float, i32 and u16 types. For the last of them, 0x315A = 12544 + 90 = 12634.
    Index_LUT(idx).Name = "Loop VqDmd"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_float
    Index_LUT(idx).R_W(0) = R_WType.RO
    '3151 Loop VdDmd
    idx = 12625 : subIdx = 0 'float
    Index_LUT(idx).Name = "Loop VdDmd"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_float
    Index_LUT(idx).R_W(0) = R_WType.RO
    '3152 Loop IdDmd
    idx = 12626 : subIdx = 0 'float
    Index_LUT(idx).Name = "Loop IdDmd"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_float
    Index_LUT(idx).R_W(0) = R_WType.RO
    '3153 Loop AccDmd
    idx = 12627 : subIdx = 0 'i32
    Index_LUT(idx).Name = "Loop AccDmd"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_i32
    Index_LUT(idx).R_W(0) = R_WType.RO
    '3154 Loop AccFdb
    idx = 12628 : subIdx = 0 'i32
    Index_LUT(idx).Name = "Loop AccFdb"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_i32
    Index_LUT(idx).R_W(0) = R_WType.RO
    '3155 Loop AccErr
    idx = 12629 : subIdx = 0 'i32
    Index_LUT(idx).Name = "Loop AccErr"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_i32
    Index_LUT(idx).R_W(0) = R_WType.RO
    '3156 Loop IdFdb
    idx = 12630 : subIdx = 0 'float
    Index_LUT(idx).Name = "Loop IdFdb"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_float
    Index_LUT(idx).R_W(0) = R_WType.RO
    '3157 Loop IaFdb
    idx = 12631 : subIdx = 0 'float
    Index_LUT(idx).Name = "Loop IaFdb"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_float
    Index_LUT(idx).R_W(0) = R_WType.RO
    '3158 Loop IbFdb
    idx = 12632 : subIdx = 0 'float
    Index_LUT(idx).Name = "Loop IbFdb"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_float
    Index_LUT(idx).R_W(0) = R_WType.RO
    '3159 Loop ThetaElec
    idx = 12633 : subIdx = 0 'float
    Index_LUT(idx).Name = "Loop ThetaElec"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_float
    Index_LUT(idx).R_W(0) = R_WType.RO
    '315A Loop GainSetIndex
    idx = 12634 : subIdx = 0 'u16
    ' GainSetIndex is the only u16 in the loop group.
    Index_LUT(idx).Name = "Loop GainSetIndex"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u16
    Index_LUT(idx).R_W(0) = R_WType.RO

    'Homing
    '3180 Hm_FSM
    idx = 12672 : subIdx = 0 'u16
    ' The homing group, 0x3180 to 0x3182 (12672 to 12674), is three read-only VARs: two u16 and
    ' one i32.
    Index_LUT(idx).Name = "Hm_FSM"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u16
    Index_LUT(idx).R_W(0) = R_WType.RO
    '3181 Hm_ErrorCode
    idx = 12673 : subIdx = 0 'u16
    Index_LUT(idx).Name = "Hm_ErrorCode"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u16
    Index_LUT(idx).R_W(0) = R_WType.RO
    '3182 Hm_HmDelta
    idx = 12674 : subIdx = 0 'i32
    Index_LUT(idx).Name = "Hm_HmDelta"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_i32
    Index_LUT(idx).R_W(0) = R_WType.RO

    'Motor Phasing - Hall Sensors
    '31A0 CfgSts
    idx = 12704 : subIdx = 0 'u16
    ' The phasing group, 0x31A0 to 0x31A7 (12704 to 12711), is eight read-only VARs mixing u16,
    ' float and i32.
    Index_LUT(idx).Name = "CfgSts"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u16
    Index_LUT(idx).R_W(0) = R_WType.RO
    '31A1 StsBits
    idx = 12705 : subIdx = 0 'u16
    Index_LUT(idx).Name = "StsBits"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u16
    Index_LUT(idx).R_W(0) = R_WType.RO
    '31A2 ThetaSet
    idx = 12706 : subIdx = 0 'float
    Index_LUT(idx).Name = "ThetaSet"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_float
    Index_LUT(idx).R_W(0) = R_WType.RO
    '31A3 ThetaOffset
    idx = 12707 : subIdx = 0 'float
    Index_LUT(idx).Name = "ThetaOffset"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_float
    Index_LUT(idx).R_W(0) = R_WType.RO
    '31A4 ZeroPos
    idx = 12708 : subIdx = 0 'i32
    Index_LUT(idx).Name = "ZeroPos"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_i32
    Index_LUT(idx).R_W(0) = R_WType.RO
    '31A5 HallEdgePos
    idx = 12709 : subIdx = 0 'i32
    Index_LUT(idx).Name = "HallEdgePos"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_i32
    Index_LUT(idx).R_W(0) = R_WType.RO
    '31A6 HallCode
    idx = 12710 : subIdx = 0 'u16
    Index_LUT(idx).Name = "HallCode"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u16
    Index_LUT(idx).R_W(0) = R_WType.RO
    Index_LUT(idx).R_W(0) = R_WType.RO
    '31A7 PhaseZero_Error
    idx = 12711 : subIdx = 0 'u16
    Index_LUT(idx).Name = "PhaseZero_Error"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u16
    Index_LUT(idx).R_W(0) = R_WType.RO

    'Testing Mode
    '31C0 Mux
    idx = 12736 : subIdx = 0 'u16
    ' All five testing-mode VARs, 0x31C0 to 0x31C4 (12736 to 12740), are read-write: two u16
    ' followed by three float.
    Index_LUT(idx).Name = "Mux"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u16
    Index_LUT(idx).R_W(0) = R_WType.RW
    '31C1 Type
    idx = 12737 : subIdx = 0 'u16
    Index_LUT(idx).Name = "Type"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u16
    Index_LUT(idx).R_W(0) = R_WType.RW
    '31C2 Amp
    idx = 12738 : subIdx = 0 'float
    Index_LUT(idx).Name = "Amp"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_float
    Index_LUT(idx).R_W(0) = R_WType.RW
    '31C3 Offset
    idx = 12739 : subIdx = 0 'float
    Index_LUT(idx).Name = "Offset"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_float
    Index_LUT(idx).R_W(0) = R_WType.RW
    '31C4 Freq
    idx = 12740 : subIdx = 0 'float
    Index_LUT(idx).Name = "Freq"
    Index_LUT(idx).ObjectCode = OBType.VAR
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_float
    Index_LUT(idx).R_W(0) = R_WType.RW

    'New Reference Frame
    '31D8 Supported_Encoder_Types
    idx = 12760 : subIdx = 255 'u16
    ' 0x31D8 = 12544 + 216 = 12760 is the largest entry. subIdx 255 makes 256-element arrays: a u8
    ' at subindex 0 and u16 at subindexes 1 to 255, all read-only. 255 is also the largest value
    ' the Byte subIdx can hold.
    Index_LUT(idx).Name = "Supported_Encoder_Types"
    Index_LUT(idx).ObjectCode = OBType.ARRAY
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    ' The loop bound reuses subIdx, so the filled range matches the ReDim exactly. i is UInt16 and
    ' subIdx is Byte, so 255 converts without loss.
    For i = 1 To subIdx
      Index_LUT(idx).DataType(i) = DType.Datatype_u16
      Index_LUT(idx).R_W(i) = R_WType.RO
    Next
    '31D9 Encoder_Error_Event_Counter
    idx = 12761 : subIdx = 4 'u16
    ' 0x31D9 and 0x31DA below share one layout: four writable u16 subindexes after the read-only
    ' u8 at subindex 0.
    Index_LUT(idx).Name = "Encoder_Error_Event_Counter"
    Index_LUT(idx).ObjectCode = OBType.ARRAY
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    For i = 1 To subIdx
      Index_LUT(idx).DataType(i) = DType.Datatype_u16
      Index_LUT(idx).R_W(i) = R_WType.RW
    Next
    '31DA Encoder_Error_Event_Limit
    idx = 12762 : subIdx = 4 'u16
    Index_LUT(idx).Name = "Encoder_Error_Event_Limit"
    Index_LUT(idx).ObjectCode = OBType.ARRAY
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    For i = 1 To subIdx
      Index_LUT(idx).DataType(i) = DType.Datatype_u16
      Index_LUT(idx).R_W(i) = R_WType.RW
    Next
    '31DB Absolute_Encoder_Settings
    idx = 12763 : subIdx = 5
    ' This RECORD mixes types, so each loop or assignment covers one run of a single type:
    ' subindexes 1 to 2 are u16, 3 to 4 are i32, and 5 is u32. All are writable except subindex 0.
    Index_LUT(idx).Name = "Absolute_Encoder_Settings"
    Index_LUT(idx).ObjectCode = OBType.RECORD
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    ' The bound here is the literal 2, not subIdx, because subindexes 3 to 5 take other types.
    For i = 1 To 2
      Index_LUT(idx).DataType(i) = DType.Datatype_u16
      Index_LUT(idx).R_W(i) = R_WType.RW
    Next
    Index_LUT(idx).DataType(3) = DType.Datatype_i32
    Index_LUT(idx).R_W(3) = R_WType.RW
    Index_LUT(idx).DataType(4) = DType.Datatype_i32
    Index_LUT(idx).R_W(4) = R_WType.RW
    Index_LUT(idx).DataType(5) = DType.Datatype_u32
    Index_LUT(idx).R_W(5) = R_WType.RW
    '31DC Serial_Encoder_Position
    idx = 12764 : subIdx = 2 'i32
    Index_LUT(idx).Name = "Serial_Encoder_Position"
    ' 0x31DC is an ARRAY of two read-only i32 values at subindexes 1 and 2.
    Index_LUT(idx).ObjectCode = OBType.ARRAY
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    For i = 1 To subIdx
      Index_LUT(idx).DataType(i) = DType.Datatype_i32
      Index_LUT(idx).R_W(i) = R_WType.RO
    Next
    '31DF AB_EncoderFdb_Datas
    idx = 12767 : subIdx = 3
    ' 0x31DF is a RECORD of two read-only i32 values. 0x31DD and 0x31DE are not defined here and
    ' keep the Empty placeholder.
    Index_LUT(idx).Name = "AB_EncoderFdb_Datas"
    Index_LUT(idx).ObjectCode = OBType.RECORD
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    For i = 1 To 2
      Index_LUT(idx).DataType(i) = DType.Datatype_i32
      Index_LUT(idx).R_W(i) = R_WType.RO
    Next
    '31E0 Encoder_Parameters_Analog_Sine_Cosine
    idx = 12768 : subIdx = 8
    ' 0x31E0 has eight writable subindexes: 1 to 3 are u32 and 4 to 8 are float. The two loops
    ' together cover 1 to 8, matching subIdx 8.
    Index_LUT(idx).Name = "Encoder_Parameters_Analog_Sine_Cosine"
    Index_LUT(idx).ObjectCode = OBType.RECORD
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    For i = 1 To 3
      Index_LUT(idx).DataType(i) = DType.Datatype_u32
      Index_LUT(idx).R_W(i) = R_WType.RW
    Next
    For i = 4 To 8
      Index_LUT(idx).DataType(i) = DType.Datatype_float
      Index_LUT(idx).R_W(i) = R_WType.RW
    Next
    '31E1 Sine_Cosine_Encoder_Data
    idx = 12769 : subIdx = 6
    ' 0x31E1 is fully read-only: u16 at 1 to 2, float at 3 to 5, and u16 again at 6, set outside
    ' the loops.
    Index_LUT(idx).Name = "Sine_Cosine_Encoder_Data"
    Index_LUT(idx).ObjectCode = OBType.RECORD
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    For i = 1 To 2
      Index_LUT(idx).DataType(i) = DType.Datatype_u16
      Index_LUT(idx).R_W(i) = R_WType.RO
    Next
    For i = 3 To 5
      Index_LUT(idx).DataType(i) = DType.Datatype_float
      Index_LUT(idx).R_W(i) = R_WType.RO
    Next
    Index_LUT(idx).DataType(6) = DType.Datatype_u16
    Index_LUT(idx).R_W(6) = R_WType.RO
    '31E2 TAMAGAWA_encoder_Parameters
    idx = 12770 : subIdx = 3
    ' After subindex 0, this record holds three writable values of different widths: u32, u8 and
    ' u16.
    Index_LUT(idx).Name = "TAMAGAWA_encoder_Parameters"
    Index_LUT(idx).ObjectCode = OBType.RECORD
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    Index_LUT(idx).DataType(1) = DType.Datatype_u32
    Index_LUT(idx).R_W(1) = R_WType.RW
    Index_LUT(idx).DataType(2) = DType.Datatype_u8
    Index_LUT(idx).R_W(2) = R_WType.RW
    Index_LUT(idx).DataType(3) = DType.Datatype_u16
    Index_LUT(idx).R_W(3) = R_WType.RW
    '31E3 TAMAGAWA_encoder_Datas
    idx = 12771 : subIdx = 3
    Index_LUT(idx).Name = "TAMAGAWA_encoder_Datas"
    Index_LUT(idx).ObjectCode = OBType.RECORD
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    ' Subindex 1 is the only writable value in this record.
    Index_LUT(idx).DataType(1) = DType.Datatype_u16
    Index_LUT(idx).R_W(1) = R_WType.RW
    Index_LUT(idx).DataType(2) = DType.Datatype_u8
    Index_LUT(idx).R_W(2) = R_WType.RO
    '31E4 BiSSC_Encoder_Parameters
    idx = 12772 : subIdx = 6
    Index_LUT(idx).Name = "BiSSC_Encoder_Parameters"
    Index_LUT(idx).ObjectCode = OBType.RECORD
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    Index_LUT(idx).DataType(1) = DType.Datatype_u32
    Index_LUT(idx).R_W(1) = R_WType.RW
    For i = 2 To 6
      Index_LUT(idx).DataType(i) = DType.Datatype_u16
      Index_LUT(idx).R_W(i) = R_WType.RW
    Next
    '31E5 BiSSC_Encoder_Datas
    idx = 12773 : subIdx = 6 'u16
    ' In 0x31E5, only subindex 1 is writable. Subindex 2 is set separately, but it gets the same
    ' read-only u16 as the loop over 3 to subIdx, so subindexes 2 to 6 share one layout.
    Index_LUT(idx).Name = "BiSSC_Encoder_Datas"
    Index_LUT(idx).ObjectCode = OBType.RECORD
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    Index_LUT(idx).DataType(1) = DType.Datatype_u16
    Index_LUT(idx).R_W(1) = R_WType.RW
    Index_LUT(idx).DataType(2) = DType.Datatype_u16
    Index_LUT(idx).R_W(2) = R_WType.RO
    For i = 3 To subIdx
      Index_LUT(idx).DataType(i) = DType.Datatype_u16
      Index_LUT(idx).R_W(i) = R_WType.RO
    Next
    '31E6 EnDAT_Encoder_Parameters
    idx = 12774 : subIdx = 4
    ' 0x31E6 has a writable u32 at 1, then three writable u16 at 2 to 4.
    Index_LUT(idx).Name = "EnDAT_Encoder_Parameters"
    Index_LUT(idx).ObjectCode = OBType.RECORD
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    Index_LUT(idx).DataType(1) = DType.Datatype_u32
    Index_LUT(idx).R_W(1) = R_WType.RW
    For i = 2 To 4
      Index_LUT(idx).DataType(i) = DType.Datatype_u16
      Index_LUT(idx).R_W(i) = R_WType.RW
    Next
    '31E7 EnDAT_Encoder_Datas
    idx = 12775 : subIdx = 1 'u16
    ' subIdx 1 gives two slots: subindex 0 and one read-only u16.
    Index_LUT(idx).Name = "EnDAT_Encoder_Datas"
    Index_LUT(idx).ObjectCode = OBType.RECORD
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    Index_LUT(idx).DataType(1) = DType.Datatype_u16
    Index_LUT(idx).R_W(1) = R_WType.RO
    '31E8 Resolver_encoder_Parameters
    idx = 12776 : subIdx = 2
    ' The resolver parameters are a writable u32 and a writable u16.
    Index_LUT(idx).Name = "Resolver_encoder_Parameters"
    Index_LUT(idx).ObjectCode = OBType.RECORD
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    Index_LUT(idx).DataType(1) = DType.Datatype_u32
    Index_LUT(idx).R_W(1) = R_WType.RW
    Index_LUT(idx).DataType(2) = DType.Datatype_u16
    Index_LUT(idx).R_W(2) = R_WType.RW
    '31E9 Resolver_encoder_Datas
    idx = 12777 : subIdx = 2 'i16
    ' The resolver data are two read-only signed 16-bit values. Besides this entry, only the Nikon
    ' parameters below use i16.
    Index_LUT(idx).Name = "Resolver_encoder_Datas"
    Index_LUT(idx).ObjectCode = OBType.RECORD
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    Index_LUT(idx).DataType(1) = DType.Datatype_i16
    Index_LUT(idx).R_W(1) = R_WType.RO
    Index_LUT(idx).DataType(2) = DType.Datatype_i16
    Index_LUT(idx).R_W(2) = R_WType.RO
    '31EA Nikon_Encoder_Parameters
    idx = 12778 : subIdx = 5
    ' All five Nikon parameter subindexes are writable: u32 at 1, u16 at 2 to 3, u32 at 4 and i16
    ' at 5.
    Index_LUT(idx).Name = "Nikon_Encoder_Parameters"
    Index_LUT(idx).ObjectCode = OBType.RECORD
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    Index_LUT(idx).DataType(1) = DType.Datatype_u32
    Index_LUT(idx).R_W(1) = R_WType.RW
    For i = 2 To 3
      Index_LUT(idx).DataType(i) = DType.Datatype_u16
      Index_LUT(idx).R_W(i) = R_WType.RW
    Next
    Index_LUT(idx).DataType(4) = DType.Datatype_u32
    Index_LUT(idx).R_W(4) = R_WType.RW
    Index_LUT(idx).DataType(5) = DType.Datatype_i16
    Index_LUT(idx).R_W(5) = R_WType.RW
    '31EB Nikon_encoder_Datas
    idx = 12779 : subIdx = 4
    ' In the Nikon data, subindex 1 (u16) is writable, while 2 (u32) and 3 to 4 (u16) are
    ' read-only.
    Index_LUT(idx).Name = "Nikon_encoder_Datas"
    Index_LUT(idx).ObjectCode = OBType.RECORD
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    Index_LUT(idx).DataType(1) = DType.Datatype_u16
    Index_LUT(idx).R_W(1) = R_WType.RW
    Index_LUT(idx).DataType(2) = DType.Datatype_u32
    Index_LUT(idx).R_W(2) = R_WType.RO
    Index_LUT(idx).DataType(3) = DType.Datatype_u16
    Index_LUT(idx).R_W(3) = R_WType.RO
    Index_LUT(idx).DataType(4) = DType.Datatype_u16
    Index_LUT(idx).R_W(4) = R_WType.RO

    'Generic Amplifier configuration object
    '31F8 MCD1_EncoderFdb_ServoLoop
    idx = 12792 : subIdx = 4 'u16
    ' 0x31F8 = 12544 + 248 = 12792 is an ARRAY of four writable u16 after subindex 0. It is the
    ' last slot defined, so 12793 to 12799 (0x31F9 to 0x31FF) keep the Empty placeholder.
    Index_LUT(idx).Name = "MCD1_EncoderFdb_ServoLoop"
    Index_LUT(idx).ObjectCode = OBType.ARRAY
    Index_LUT(idx).EntrySize = subIdx
    ReDim Index_LUT(idx).DataType(subIdx)
    ReDim Index_LUT(idx).R_W(subIdx)
    Index_LUT(idx).DataType(0) = DType.Datatype_u8
    Index_LUT(idx).R_W(0) = R_WType.RO
    For i = 1 To subIdx
      Index_LUT(idx).DataType(i) = DType.Datatype_u16
      Index_LUT(idx).R_W(i) = R_WType.RW
    Next

  End Sub

End Class
