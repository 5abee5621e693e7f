' Builds the lookup entries for object indices 0x3000 through 0x30FF in the shared Index_LUT array
' that belongs to ODTable. Each entry records a name, an object kind (VAR, ARRAY or RECORD), an
' EntrySize and two parallel arrays that give the data type and access right of each subindex. The
' work runs in a fixed order. A loop first resets all 256 slots in the range to an "Empty"
' placeholder, and then each known object overwrites its own slot. Any index not named afterwards
' keeps the placeholder, so this order must stay as it is. Index_LUT must already have room for
' index 0x30FF when Table3000 runs.
Imports ComLib.Status
Imports ComLib.Errorcodes
Imports ComLib.ODENUM
Imports ComLib.ODSTRUCT
Imports System.Convert
Imports System.IO.Ports

Partial Public Class ODTable

#Region "Table of reference"

    ''' <summary>
    ''' Returns nothing and writes Index_LUT entries in place. Throughout, EntrySize equals the
    ''' highest subindex, and DataType and R_W are ReDim'd to that same upper bound, so each array
    ''' holds EntrySize + 1 elements, with subindex 0 first.
    ''' </summary>
    Private Sub Table3000()
        ' Holds the object index being filled. The range 12288 to 12543 (0x3000 to 0x30FF) fits
        ' easily in a UInt16.
        Dim j As UInt16
        ' Holds both EntrySize and the ReDim upper bound for the current object. Because it is a
        ' Byte, no object here can have more than 255 subindices, and the 255 used for the name
        ' tables is the largest value it can take.
        Dim i As Byte
        'Deault setting
        For j = 3 << 12 To (3 << 12) + 255

            ' Runs for each of the 256 slots from 3 << 12 = 0x3000 = 12288 up to 0x30FF = 12543.
            ' Every slot gets a one-element placeholder, so even an index that is never defined
            ' below still has a readable subindex 0.
            With Index_LUT(j)
                .Name = "Empty"
                .ObjectCode = OBType.VAR
                .EntrySize = 0
                ' ReDim with bound 0 creates exactly one element, which is why EntrySize 0 and a
                ' single DataType/R_W pair stay consistent for the placeholder.
                ReDim .DataType(0)
                ReDim .R_W(0)
                ' Datatype_Null together with NoRW is how an undefined index in this range is
                ' marked, for example 0x3008 through 0x300F, which nothing below overwrites.
                .DataType(0) = DType.Datatype_Null
                .R_W(0) = R_WType.NoRW
            End With

        Next

        ' Digital input

        j = (3 << 12) + &H0

        ' An EntrySize of 10 means DataType and R_W each get 11 elements: subindex 0 plus data
        ' subindices 1 to 10.
        i = 10

        ' This is j = 0x3000. Every field of the placeholder is overwritten here, so the default
        ' pass leaves no trace on this index.
        Index_LUT(j).Name = "MCP1.DInCtrl"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ' ReDim without Preserve throws away the one-element arrays from the default pass and
        ' makes new ones of i + 1 elements. Any subindex that is not assigned afterwards keeps the
        ' enum's default zero value, so each element from 0 to i is set explicitly.
        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        ' Subindex 0 is a read-only u8 placed ahead of the data subindices. Most multi-entry
        ' objects in this range start the same way.
        Index_LUT(j).DataType(0) = DType.Datatype_u8
        Index_LUT(j).R_W(0) = R_WType.RO
        ' Subindices 1 to 10 are all read-write u32 values, even though ObjectCode is VAR rather
        ' than ARRAY.
        Index_LUT(j).DataType(1) = DType.Datatype_u32
        Index_LUT(j).R_W(1) = R_WType.RW
        Index_LUT(j).DataType(2) = DType.Datatype_u32
        Index_LUT(j).R_W(2) = R_WType.RW
        Index_LUT(j).DataType(3) = DType.Datatype_u32
        Index_LUT(j).R_W(3) = R_WType.RW
        Index_LUT(j).DataType(4) = DType.Datatype_u32
        Index_LUT(j).R_W(4) = R_WType.RW
        Index_LUT(j).DataType(5) = DType.Datatype_u32
        Index_LUT(j).R_W(5) = R_WType.RW
        Index_LUT(j).DataType(6) = DType.Datatype_u32
        Index_LUT(j).R_W(6) = R_WType.RW
        Index_LUT(j).DataType(7) = DType.Datatype_u32
        Index_LUT(j).R_W(7) = R_WType.RW
        Index_LUT(j).DataType(8) = DType.Datatype_u32
        Index_LUT(j).R_W(8) = R_WType.RW
        Index_LUT(j).DataType(9) = DType.Datatype_u32
        Index_LUT(j).R_W(9) = R_WType.RW
        Index_LUT(j).DataType(10) = DType.Datatype_u32
        Index_LUT(j).R_W(10) = R_WType.RW
        ' Digital output

        j = (3 << 12) + &H1

        ' This is index 0x3001. With i = 5 the arrays have six elements: a read-only u8 at
        ' subindex 0 and five read-write u32 values.
        i = 5

        Index_LUT(j).Name = "MCP1.DOutCtrl"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u8
        Index_LUT(j).R_W(0) = R_WType.RO
        Index_LUT(j).DataType(1) = DType.Datatype_u32
        Index_LUT(j).R_W(1) = R_WType.RW
        Index_LUT(j).DataType(2) = DType.Datatype_u32
        Index_LUT(j).R_W(2) = R_WType.RW
        Index_LUT(j).DataType(3) = DType.Datatype_u32
        Index_LUT(j).R_W(3) = R_WType.RW
        Index_LUT(j).DataType(4) = DType.Datatype_u32
        Index_LUT(j).R_W(4) = R_WType.RW
        Index_LUT(j).DataType(5) = DType.Datatype_u32
        Index_LUT(j).R_W(5) = R_WType.RW

        'Digital input count
        j = (3 << 12) + &H2

        ' This is index 0x3002, an ARRAY with three subindices. i = 3 gives four-element arrays.
        i = 3

        Index_LUT(j).Name = "MCP1.DInCnt"
        ' Unlike 0x3000 and 0x3001, which also have several subindices but are marked VAR, this
        ' object is marked ARRAY.
        Index_LUT(j).ObjectCode = OBType.ARRAY
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u8
        Index_LUT(j).R_W(0) = R_WType.RO

        ' Fills subindices 1 to i with one uniform type. Here co runs 1, 2, 3, making each a
        ' read-only u16, after subindex 0 has already been set above.
        For co = 1 To i
            Index_LUT(j).DataType(co) = DType.Datatype_u16
            Index_LUT(j).R_W(co) = R_WType.RO
        Next
        'Digital input function
        j = (3 << 12) + &H3

        ' This is index 0x3003. i = 32 gives 33-element arrays, and the loop below covers
        ' subindices 1 to 32.
        i = 32

        Index_LUT(j).Name = "MCP1.DInFunc"
        Index_LUT(j).ObjectCode = OBType.ARRAY
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u8
        Index_LUT(j).R_W(0) = R_WType.RO

        ' These 32 u16 subindices are read-write, whereas the count objects at 0x3002 and 0x3005
        ' mark theirs read-only.
        For co = 1 To i
            Index_LUT(j).DataType(co) = DType.Datatype_u16
            Index_LUT(j).R_W(co) = R_WType.RW
        Next
        'Digital output function
        j = (3 << 12) + &H4

        ' This is index 0x3004, with the same shape as 0x3003: a read-only u8 at subindex 0 and 32
        ' read-write u16 subindices.
        i = 32

        Index_LUT(j).Name = "MCP1.DOutFunc"
        Index_LUT(j).ObjectCode = OBType.ARRAY
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u8
        Index_LUT(j).R_W(0) = R_WType.RO

        For co = 1 To i
            Index_LUT(j).DataType(co) = DType.Datatype_u16
            Index_LUT(j).R_W(co) = R_WType.RW
        Next

        'Digital output count

        j = (3 << 12) + &H5

        ' This is index 0x3005, built exactly like 0x3002: three read-only u16 subindices behind a
        ' read-only u8.
        i = 3

        Index_LUT(j).Name = "MCP1.DOutCnt"
        Index_LUT(j).ObjectCode = OBType.ARRAY
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u8
        Index_LUT(j).R_W(0) = R_WType.RO

        For co = 1 To i
            Index_LUT(j).DataType(co) = DType.Datatype_u16
            Index_LUT(j).R_W(co) = R_WType.RO
        Next
        'Digital input LUT
        j = (3 << 12) + &H6

        ' This is index 0x3006 = 12294. i = 255 is the Byte maximum, so DataType and R_W each get
        ' 256 elements, and subindices 1 to 255 are read-only strings.
        i = 255

        Index_LUT(j).Name = "MCP1.DIFuncName_LUT"
        Index_LUT(j).ObjectCode = OBType.ARRAY
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u8
        Index_LUT(j).R_W(0) = R_WType.RO

        ' Every subindex from 1 to 255 is typed String here. These are the only string-typed
        ' entries in this range.
        For co = 1 To i
            Index_LUT(j).DataType(co) = DType.Datatype_String
            Index_LUT(j).R_W(co) = R_WType.RO
        Next
        ' Digital output LUT
        j = (3 << 12) + &H7

        ' This is index 0x3007, the same 256-element read-only string layout as 0x3006.
        i = 255

        Index_LUT(j).Name = "MCP1.DOFuncName_LUT"
        Index_LUT(j).ObjectCode = OBType.ARRAY
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u8
        Index_LUT(j).R_W(0) = R_WType.RO

        For co = 1 To i
            Index_LUT(j).DataType(co) = DType.Datatype_String
            Index_LUT(j).R_W(co) = R_WType.RO
        Next


        'DSP access

        'Quadrature Encoder Para CFg

        j = (3 << 12) + &H10

        ' This is index 0x3010. With i = 0 the object has a single element, and subindex 0 is
        ' itself the read-write u16 value, not a header byte as in the multi-entry objects.
        i = 0

        Index_LUT(j).Name = "QEPParam1.Cfg"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u16
        Index_LUT(j).R_W(0) = R_WType.RW

        'Quadrature Encoder Para CFg

        j = (3 << 12) + &H11

        ' This is index 0x3011, a single read-write u16 at subindex 0 like 0x3010.
        i = 0

        Index_LUT(j).Name = "QEPParam2.Cfg"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u16
        Index_LUT(j).R_W(0) = R_WType.RW

        'OutParam CFg

        j = (3 << 12) + &H12

        ' This is index 0x3012, another single read-write u16 value.
        i = 0

        Index_LUT(j).Name = "QEPOutParam"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u16
        Index_LUT(j).R_W(0) = R_WType.RW


        'Motor Rotor Position

        j = (3 << 12) + &H13

        ' This is index 0x3013. It is the first single-value object here typed as a signed 32-bit
        ' integer, and it is read-write.
        i = 0

        Index_LUT(j).Name = "MCD1_EncoderFeedBack_Pos0"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_i32
        Index_LUT(j).R_W(0) = R_WType.RW


        ' This is index 0x3014. Index 0x3015 is skipped, so it keeps the "Empty" placeholder from
        ' the first loop.
        j = (3 << 12) + &H14

        i = 0

        Index_LUT(j).Name = "MCP1_EncoderFeedBack_CfgReg"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u16
        Index_LUT(j).R_W(0) = R_WType.RW


        j = (3 << 12) + &H16

        ' This is index 0x3016, an ARRAY of three read-write i32 values. They are written out one
        ' by one, but the result matches what a For loop over 1 to 3 would produce.
        i = 3

        Index_LUT(j).Name = "EmuOutMultiplier"
        Index_LUT(j).ObjectCode = OBType.ARRAY
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u8
        Index_LUT(j).R_W(0) = R_WType.RO
        Index_LUT(j).DataType(1) = DType.Datatype_i32
        Index_LUT(j).R_W(1) = R_WType.RW
        Index_LUT(j).DataType(2) = DType.Datatype_i32
        Index_LUT(j).R_W(2) = R_WType.RW
        Index_LUT(j).DataType(3) = DType.Datatype_i32
        Index_LUT(j).R_W(3) = R_WType.RW


        ' This is index 0x301A. Indices 0x3017 to 0x3019 are never assigned and stay "Empty".
        j = (3 << 12) + &H1A

        i = 0

        Index_LUT(j).Name = "MCP1_EncoderFdb_PulseWidthFilterCnt"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u8
        Index_LUT(j).R_W(0) = R_WType.RW

        ' This is index 0x301B, the same single read-write u8 as 0x301A.
        j = (3 << 12) + &H1B

        i = 0

        Index_LUT(j).Name = "MCP1_EncoderAux_PulseWidthFilterCnt"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u8
        Index_LUT(j).R_W(0) = R_WType.RW

        'VDC
        j = (3 << 12) + &H20

        ' This is index 0x3020. It starts a run of single read-only float values through 0x3026,
        ' and 0x301C to 0x301F remain placeholders.
        i = 0

        Index_LUT(j).Name = "VDC"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RO

        'VIn0
        j = (3 << 12) + &H21

        ' This is index 0x3021, one read-only float at subindex 0.
        i = 0

        Index_LUT(j).Name = "VIn0"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RO

        'VIn1
        j = (3 << 12) + &H22

        i = 0

        Index_LUT(j).Name = "VIn1"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RO


        'Ia
        j = (3 << 12) + &H23

        ' This is index 0x3023. The run of read-only floats continues without gaps up to 0x3026.
        i = 0

        Index_LUT(j).Name = "Ia"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RO

        'Ib
        j = (3 << 12) + &H24

        i = 0

        Index_LUT(j).Name = "Ib"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RO


        'VEncSin
        j = (3 << 12) + &H25

        i = 0

        Index_LUT(j).Name = "VEncSin"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RO

        'VEncCos
        j = (3 << 12) + &H26

        ' This is index 0x3026, the last of the consecutive read-only float values.
        i = 0

        Index_LUT(j).Name = "VEncCos"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RO

        'ForceON
        j = (3 << 12) + &H30

        ' This is index 0x3030, a single read-write u16. Indices 0x3027 to 0x302F are left
        ' "Empty".
        i = 0

        Index_LUT(j).Name = "ForceON"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u16
        Index_LUT(j).R_W(0) = R_WType.RW

        'External Ready Time
        j = (3 << 12) + &H3B

        ' This is index 0x303B. Indices 0x3031 to 0x303A are never assigned and keep the
        ' placeholder.
        i = 0

        Index_LUT(j).Name = "External_5V_Ready_Time"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u16
        Index_LUT(j).R_W(0) = R_WType.RW

        'Main Supply voltage limit
        j = (3 << 12) + &H3C

        ' This is index 0x303C. Here subindex 0 is declared u16 rather than the u8 used by most
        ' other arrays. Both float subindices are read-only.
        i = 2

        Index_LUT(j).Name = "MainSupplyVoltLimit"
        Index_LUT(j).ObjectCode = OBType.ARRAY
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u16
        Index_LUT(j).R_W(0) = R_WType.RO
        Index_LUT(j).DataType(1) = DType.Datatype_float
        Index_LUT(j).R_W(1) = R_WType.RO
        Index_LUT(j).DataType(2) = DType.Datatype_float
        Index_LUT(j).R_W(2) = R_WType.RO

        'PhaseCount
        j = (3 << 12) + &H3D

        ' This is index 0x303D, a single read-only u8 value.
        i = 0

        Index_LUT(j).Name = "PhaseCount"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u8
        Index_LUT(j).R_W(0) = R_WType.RO

        'DC bus voltage limits
        j = (3 << 12) + &H3E

        ' This is index 0x303E, the same shape as 0x303C: a u16 at subindex 0 and two read-only
        ' floats.
        i = 2

        Index_LUT(j).Name = "DCBusVoltageLimit"
        Index_LUT(j).ObjectCode = OBType.ARRAY
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u16
        Index_LUT(j).R_W(0) = R_WType.RO
        Index_LUT(j).DataType(1) = DType.Datatype_float
        Index_LUT(j).R_W(1) = R_WType.RO
        Index_LUT(j).DataType(2) = DType.Datatype_float
        Index_LUT(j).R_W(2) = R_WType.RO

        'Power Stage spec Feature
        j = (3 << 12) + &H3F

        ' This is index 0x303F, a single read-only u32.
        i = 0

        Index_LUT(j).Name = "PwrStgSpec_Feature"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u32
        Index_LUT(j).R_W(0) = R_WType.RO

        'Regen Int Resistance
        j = (3 << 12) + &H40

        ' This is index 0x3040. It begins a run of single read-only float values that continues
        ' through 0x3045.
        i = 0

        Index_LUT(j).Name = "RegenResInt_Resistance"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RO


        'Regen Int Power Cont
        j = (3 << 12) + &H41

        i = 0

        Index_LUT(j).Name = "RegenResInt_PwrCont"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RO

        'Regen Int Pulse Energy
        j = (3 << 12) + &H42

        i = 0

        Index_LUT(j).Name = "RegenResInt_PulseEnergy"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RO

        'Power Stage spec current continuous
        j = (3 << 12) + &H43

        i = 0

        Index_LUT(j).Name = "PwrStgSpec_CurCont"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RO

        'Power Stage spec current peak
        j = (3 << 12) + &H44

        i = 0

        Index_LUT(j).Name = "PwrStgSpec_CurPeak"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RO


        'Power Stage spec current peak time
        j = (3 << 12) + &H45

        i = 0

        Index_LUT(j).Name = "PwrStgSpec_CurPeakTime"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RO

        'Power Stage spec PWM frequency
        j = (3 << 12) + &H46

        ' This is index 0x3046, a read-only u32. It breaks the float run that ends at 0x3045.
        i = 0

        Index_LUT(j).Name = "PwrStgSpec_PWMFreq"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u32
        Index_LUT(j).R_W(0) = R_WType.RO

        'Power stage spec OVP Limit
        j = (3 << 12) + &H47

        ' This is index 0x3047. i = 2 gives three elements, and the loop below makes subindices 1
        ' and 2 read-write floats.
        i = 2

        Index_LUT(j).Name = "PwrStgSpec_OVPLim"
        Index_LUT(j).ObjectCode = OBType.ARRAY
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u8
        Index_LUT(j).R_W(0) = R_WType.RO

        ' With i = 2, co takes only the values 1 and 2, so subindex 0 keeps the read-only u8 set
        ' just above.
        For co = 1 To i
            Index_LUT(j).DataType(co) = DType.Datatype_float
            Index_LUT(j).R_W(co) = R_WType.RW
        Next

        'Regen Param
        j = (3 << 12) + &H48

        ' This is index 0x3048, the same layout as 0x3047 but with the two float subindices
        ' written out instead of looped.
        i = 2

        Index_LUT(j).Name = "RegenParam"
        Index_LUT(j).ObjectCode = OBType.ARRAY
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u8
        Index_LUT(j).R_W(0) = R_WType.RO
        Index_LUT(j).DataType(1) = DType.Datatype_float
        Index_LUT(j).R_W(1) = R_WType.RW
        Index_LUT(j).DataType(2) = DType.Datatype_float
        Index_LUT(j).R_W(2) = R_WType.RW

        'Regen Ext Res count
        j = (3 << 12) + &H49

        ' This is index 0x3049, a single read-write u16.
        i = 0

        Index_LUT(j).Name = "RegenParam_ExtResCount"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u16
        Index_LUT(j).R_W(0) = R_WType.RW

        'Regen data energy sat factor
        j = (3 << 12) + &H50

        ' This is index 0x3050. Indices 0x304A to 0x304F stay "Empty", and 0x3050 to 0x3052 are
        ' all read-only.
        i = 0

        Index_LUT(j).Name = "RegenData_EnergySatFactor"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RO

        'Regen data energy internal
        j = (3 << 12) + &H51

        i = 0

        Index_LUT(j).Name = "RegenData_EnergyInt"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RO

        'Regen data status
        j = (3 << 12) + &H52

        ' This is index 0x3052, a read-only u16 at subindex 0.
        i = 0

        Index_LUT(j).Name = "RegenData_StsReg"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u16
        Index_LUT(j).R_W(0) = R_WType.RO

        'TResult
        j = (3 << 12) + &H53

        ' This is index 0x3053. i = 1 gives a two-element ARRAY: a read-only u16 at subindex 0 and
        ' a single read-only float at subindex 1.
        i = 1

        Index_LUT(j).Name = "PowerTemp_Result"
        Index_LUT(j).ObjectCode = OBType.ARRAY
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u16
        Index_LUT(j).R_W(0) = R_WType.RO
        Index_LUT(j).DataType(1) = DType.Datatype_float
        Index_LUT(j).R_W(1) = R_WType.RO

        'ADCParam_IFdbLPFCoeff

        j = (3 << 12) + &H58

        ' This is index 0x3058. Indices 0x3054 to 0x3057 stay placeholders, and 0x3058 to 0x305D
        ' are single read-write float values.
        i = 0

        Index_LUT(j).Name = "ADCParam_IFdbLPFCoeff"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RW

        'ADCParam_VDCLPFCoeff
        j = (3 << 12) + &H59

        i = 0

        Index_LUT(j).Name = "ADCParam_VDCLPFCoeff"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RW

        'ADCParam_VIn0LPFCoeff
        j = (3 << 12) + &H5A

        i = 0

        Index_LUT(j).Name = "ADCParam_VIn0LPFCoeff"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RW

        'ADCParam_VIn0Offset

        j = (3 << 12) + &H5B

        ' This is index 0x305B, a read-write float like its neighbours in the 0x3058 to 0x305D
        ' run.
        i = 0

        Index_LUT(j).Name = "ADCParam_VIn0Offset"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RW

        'ADCParam_VIn1LPFCoeff
        j = (3 << 12) + &H5C

        i = 0

        Index_LUT(j).Name = "ADCParam_VIn1LPFCoeff"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RW

        'ADCParam_VIn1Offset
        j = (3 << 12) + &H5D

        i = 0

        Index_LUT(j).Name = "ADCParam_VIn1Offset"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_float
        Index_LUT(j).R_W(0) = R_WType.RW

        'Error map
        j = (3 << 12) + &H80

        ' This is index 0x3080, a read-write u16. Indices 0x305E to 0x307F are never assigned and
        ' remain "Empty".
        i = 0

        Index_LUT(j).Name = "ErrMap_Enable"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u16
        Index_LUT(j).R_W(0) = R_WType.RW


        ' This is index 0x3081, a single read-write u32 value.
        j = (3 << 12) + &H81

        i = 0

        Index_LUT(j).Name = "ErrMap_CRC"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u32
        Index_LUT(j).R_W(0) = R_WType.RW


        'Error map status

        j = (3 << 12) + &H82

        ' This is index 0x3082. It and 0x3083 are read-only u16 values, while 0x3080 and 0x3081
        ' are read-write.
        i = 0

        Index_LUT(j).Name = "ErrMap_Sts"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u16
        Index_LUT(j).R_W(0) = R_WType.RO


        'Error map table validity

        j = (3 << 12) + &H83

        i = 0

        Index_LUT(j).Name = "ErrMap_TableValid"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u16
        Index_LUT(j).R_W(0) = R_WType.RO


        'Position Compensation Param
        j = (3 << 12) + &H90 + 0

        ' This is index 0x3090 = 12432. The + 0, + 1 and + 2 offsets place three records with the
        ' same layout at 0x3090 to 0x3092. i = 6 gives seven elements per record.
        i = 6

        Index_LUT(j).Name = "PosCompPara_Len"
        Index_LUT(j).ObjectCode = OBType.RECORD
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u8
        Index_LUT(j).R_W(0) = R_WType.RO

        ' For a RECORD the subindex types differ. Subindices 1 and 4 are u16, and 2, 3, 5 and 6
        ' are i32, all read-write.
        Index_LUT(j).DataType(1) = DType.Datatype_u16
        Index_LUT(j).R_W(1) = R_WType.RW
        Index_LUT(j).DataType(2) = DType.Datatype_i32
        Index_LUT(j).R_W(2) = R_WType.RW
        Index_LUT(j).DataType(3) = DType.Datatype_i32
        Index_LUT(j).R_W(3) = R_WType.RW
        Index_LUT(j).DataType(4) = DType.Datatype_u16
        Index_LUT(j).R_W(4) = R_WType.RW
        Index_LUT(j).DataType(5) = DType.Datatype_i32
        Index_LUT(j).R_W(5) = R_WType.RW
        Index_LUT(j).DataType(6) = DType.Datatype_i32
        Index_LUT(j).R_W(6) = R_WType.RW


        ' This is index 0x3091 = 12433, with the same seven-element layout as 0x3090.
        j = (3 << 12) + &H90 + 1

        i = 6

        Index_LUT(j).Name = "PosCompPara_Len_1"
        Index_LUT(j).ObjectCode = OBType.RECORD
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u8
        Index_LUT(j).R_W(0) = R_WType.RO

        Index_LUT(j).DataType(1) = DType.Datatype_u16
        Index_LUT(j).R_W(1) = R_WType.RW
        Index_LUT(j).DataType(2) = DType.Datatype_i32
        Index_LUT(j).R_W(2) = R_WType.RW
        Index_LUT(j).DataType(3) = DType.Datatype_i32
        Index_LUT(j).R_W(3) = R_WType.RW
        Index_LUT(j).DataType(4) = DType.Datatype_u16
        Index_LUT(j).R_W(4) = R_WType.RW
        Index_LUT(j).DataType(5) = DType.Datatype_i32
        Index_LUT(j).R_W(5) = R_WType.RW
        Index_LUT(j).DataType(6) = DType.Datatype_i32
        Index_LUT(j).R_W(6) = R_WType.RW


        ' This is index 0x3092. Its record layout is identical to the two above, and indices
        ' 0x3093 to 0x30BF that follow are left "Empty".
        j = (3 << 12) + &H90 + 2

        i = 6

        Index_LUT(j).Name = "PosCompPara_Len_2"
        Index_LUT(j).ObjectCode = OBType.RECORD
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u8
        Index_LUT(j).R_W(0) = R_WType.RO

        Index_LUT(j).DataType(1) = DType.Datatype_u16
        Index_LUT(j).R_W(1) = R_WType.RW
        Index_LUT(j).DataType(2) = DType.Datatype_i32
        Index_LUT(j).R_W(2) = R_WType.RW
        Index_LUT(j).DataType(3) = DType.Datatype_i32
        Index_LUT(j).R_W(3) = R_WType.RW
        Index_LUT(j).DataType(4) = DType.Datatype_u16
        Index_LUT(j).R_W(4) = R_WType.RW
        Index_LUT(j).DataType(5) = DType.Datatype_i32
        Index_LUT(j).R_W(5) = R_WType.RW
        Index_LUT(j).DataType(6) = DType.Datatype_i32
        Index_LUT(j).R_W(6) = R_WType.RW

        ' Main Frequency Fault
        j = (3 << 12) + &HC0

        ' This is index 0x30C0, an ARRAY with two read-write u16 subindices behind a read-only u8.
        i = 2

        Index_LUT(j).Name = "Main_Frequency_Fault_Levels"
        Index_LUT(j).ObjectCode = OBType.ARRAY
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u8
        Index_LUT(j).R_W(0) = R_WType.RO
        Index_LUT(j).DataType(1) = DType.Datatype_u16
        Index_LUT(j).R_W(1) = R_WType.RW
        Index_LUT(j).DataType(2) = DType.Datatype_u16
        Index_LUT(j).R_W(2) = R_WType.RW

        ' Main Frequency
        j = (3 << 12) + &HC1

        ' This is index 0x30C1, a read-only u16 and the last index defined here. Indices 0x30C2 to
        ' 0x30FF keep the placeholder from the first loop.
        i = 0

        Index_LUT(j).Name = "Main_Frequency"
        Index_LUT(j).ObjectCode = OBType.VAR
        Index_LUT(j).EntrySize = i

        ReDim Index_LUT(j).DataType(i)
        ReDim Index_LUT(j).R_W(i)
        Index_LUT(j).DataType(0) = DType.Datatype_u16
        Index_LUT(j).R_W(0) = R_WType.RO

    End Sub

#End Region

End Class
