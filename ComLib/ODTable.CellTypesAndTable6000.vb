' Describes entries of an object table indexed by 16-bit numbers and fills the &H6000 to &H60FF
' block of Index_LUT with them. Each entry is a CELL pairing a name and an OBType with two
' parallel arrays, DataType and R_W, that hold one element per subindex. Element 0 always exists,
' and elements 1 to EntrySize exist only when EntrySize is above 0, as for the ARRAY entries here.
' Table6000 first resets every slot in the block to an empty VAR and then overwrites the indexes
' it lists, so any index it does not list stays named Empty with no access. CELL.ToString renders
' an entry as text from the enum member names.
Partial Public Class ODTable
    ''' <summary>
    ''' Object kinds stored in CELL.ObjectCode; in Table6000 each VAR entry keeps a single element
    ''' and each ARRAY entry keeps EntrySize + 1 elements.
    ''' </summary>
    Public Enum OBType
        VAR = 7
        ARRAY = 8
        RECORD = 9
    End Enum

    ''' <summary>
    ''' Access rights per subindex, combining as bits: RW (3) is RO (1) plus WO (2), RWR (7) is RW
    ''' plus the 4 bit that NoRW uses alone, and RWW (&amp;HB = 11) is RW plus the 8 bit. A test
    ''' with And against RO or WO therefore finds RWR and RWW both readable and writable, while NoRW
    ''' passes neither test.
    ''' </summary>
    Public Enum R_WType
        RO = &H1
        WO = &H2
        RW = &H3
        NoRW = &H4
        RWR = &H7
        RWW = &HB
    End Enum

    ''' <summary>
    ''' Value types of a subindex, numbered from Datatype_Null = 0 upward in declaration order, so
    ''' Datatype_u8 is 1, Datatype_i32 is 6 and Datatype_float is 7. Inserting a member in this list
    ''' shifts every member after it, and the aliases below move with them; any number already saved
    ''' or compared as an integer would then name a different type.
    ''' </summary>
    Public Enum DType
        Datatype_Null = 0
        Datatype_u8
        Datatype_i8
        Datatype_u16
        Datatype_i16
        Datatype_u32
        Datatype_i32
        Datatype_float
        Datatype_Func
        Datatype_String
        Datatype_Heartbeat
        Datatype_Script
        Datatype_LOG
        Datatype_Char
        Datatype_bulk
        Datatype_DOMAIN
        ''' <summary>
        ''' The program's names for the types above, each with the value of the type it names:
        ''' the text box limits pick min and max by them, and a file keeps the bits of a float
        ''' (real_Hex, 7 in the older file code) so it loads back exactly.
        ''' </summary>
        real_Hex = Datatype_float
        ''' <summary>
        ''' Each alias equals its Datatype_ member, so comparing a DType against either name gives
        ''' the same result. Enum.GetName and ToString on such a value return one of the names that
        ''' share it, and .NET does not fix which one.
        ''' </summary>
        CFloat = Datatype_float
        [SByte] = Datatype_i8
        Bool = Datatype_u8
        Int16 = Datatype_i16
        UInt16 = Datatype_u16
        Int32 = Datatype_i32
        UInt32 = Datatype_u32
        ''' <summary>
        ''' None and Datatype_Null both equal 0, the value each DType element gets from ReDim before
        ''' it is assigned.
        ''' </summary>
        None = Datatype_Null
    End Enum

    ''' <summary>
    ''' One table entry. Because CELL is a Structure, assigning it to another variable copies its
    ''' fields, but DataType and R_W are arrays and so are references; two copies share the same
    ''' arrays until one of them gets new arrays through ReDim.
    ''' </summary>
    Public Structure CELL
        Public Name As String
        Public ObjectCode As OBType
        Public EntrySize As Integer     'if object is VAR, EntrySize =0, if Array, record, EntrySize is the max subIndex (not including subindex0) For Array, record, when EntrySize=0, It means Empty
        ''' <summary>
        ''' One element per subindex, subindex 0 first; Table6000 sizes it with ReDim (EntrySize),
        ''' which gives EntrySize + 1 elements, e.g. 3 elements for an ARRAY whose EntrySize is 2.
        ''' </summary>
        Public DataType() As DType
        Public R_W() As R_WType   '每个DataType对应的读写权限

        ''' <summary>
        ''' Builds five labeled lines, each ended by vbCrLf, and lists the DataType and R_W names in
        ''' subindex order with a trailing space after each. A Nothing Name concatenates as an empty
        ''' string, so the first line then shows only its label.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim value As String = ""
            value = value + "Name: " + Me.Name + vbCrLf
            ' Enum.GetName returns Nothing for a value that no member names, such as an ObjectCode
            ' still 0, and VB string concatenation treats that Nothing as empty, so the line shows
            ' a blank name instead of failing.
            value = value + "ObjectCode: " + System.Enum.GetName(GetType(OBType), Me.ObjectCode) + vbCrLf
            ' Printed as stored: a VAR shows 0 here even though its arrays hold one element.
            value = value + "EntrySize: " + Me.EntrySize.ToString + vbCrLf
            value = value + "DataType: "
            ' A CELL made with Dim or New has Nothing arrays until ReDim runs, so these checks let
            ' ToString work on a cell that was never filled; the line is then just the label.
            If Not Me.DataType Is Nothing Then
                For i As Integer = 0 To Me.DataType.Count - 1
                    ' For an aliased value the printed name may be any of its names, e.g.
                    ' Datatype_float = 7 may print as Datatype_float, real_Hex or CFloat.
                    value = value + System.Enum.GetName(GetType(DType), Me.DataType(i)) + " "
                Next
            End If
            value = value + vbCrLf
            value = value + "R_W: "
            If Not Me.R_W Is Nothing Then
                For i As Integer = 0 To Me.R_W.Count - 1
                    ' An R_W element left at 0, which no R_WType member names, prints as an empty
                    ' name followed by a space.
                    value = value + System.Enum.GetName(GetType(R_WType), Me.R_W(i)) + " "
                Next
            End If
            value = value + vbCrLf
            Return value
        End Function
    End Structure

    ''' <summary>
    ''' Fills Index_LUT slots &amp;H6000 to &amp;H60FF in two passes: a reset of all 256 slots, then
    ''' one block per known index that sets name, kind, size and the type and access of each
    ''' subindex. It writes only these slots and reads none of them, so calling it again gives the
    ''' same result.
    ''' </summary>
    Private Sub Table6000()
        'Please copy ods lines here
        Dim Index As UShort
        ' Passed straight to ReDim, so a value n yields n + 1 elements; only 0 and 2 are used
        ' here.
        Dim EntrySize As Byte

        ' The reset must come before the specific blocks; run after them, it would overwrite every
        ' entry with Empty.
        For Index = &H6000 To &H60FF
            ' CELL is a Structure, so this With block and the field writes below change the stored
            ' slot only because they address Index_LUT(Index) directly; copying the slot to a
            ' local and editing that copy would leave the table unchanged.
            With Index_LUT(Index)
                .Name = "Empty"
                .ObjectCode = OBType.VAR
                .EntrySize = 0
                ' ReDim gives each slot its own new one-element arrays, so no slot shares arrays
                ' with another or keeps extra elements from an earlier fill.
                ReDim .DataType(0)
                ReDim .R_W(0)
                .DataType(0) = DType.Datatype_Null
                ' NoRW (4) has neither the RO nor the WO bit, so an unlisted index carries no read
                ' or write right.
                .R_W(0) = R_WType.NoRW
            End With
        Next

        ' Each block follows the same order: set EntrySize, copy it into the cell, ReDim both
        ' arrays to it, then fill every element from 0 to EntrySize. An element skipped in that
        ' last step stays 0, which is Datatype_Null for DataType and an unnamed value for R_W.
        Index = &H6007
        EntrySize = 0
        ' Each index in this method has exactly one block, so no block overwrites another; only
        ' the reset pass is overwritten.
        Index_LUT(Index).Name = "Abort Option"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i16
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H605A
        EntrySize = 0
        Index_LUT(Index).Name = "QickStop Option"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i16
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H605B
        EntrySize = 0
        Index_LUT(Index).Name = "ShutDown Option"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i16
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H605C
        EntrySize = 0
        Index_LUT(Index).Name = "Disable Option"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i16
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H605D
        EntrySize = 0
        Index_LUT(Index).Name = "Halt Option"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i16
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H605E
        EntrySize = 0
        Index_LUT(Index).Name = "Fault Option"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i16
        Index_LUT(Index).R_W(0) = R_WType.RW

        ' Blocks need not be in index order (&H603F follows &H605E here); only the reset loop has
        ' to precede them.
        Index = &H603F
        EntrySize = 0
        Index_LUT(Index).Name = "ErrorState"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u16
        Index_LUT(Index).R_W(0) = R_WType.RO

        Index = &H6040
        EntrySize = 0
        Index_LUT(Index).Name = "Controlword"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u16
        Index_LUT(Index).R_W(0) = R_WType.RW


        ' RO (1) carries only the read bit, so this entry is readable but not writable, unlike
        ' Controlword just above.
        Index = &H6041
        EntrySize = 0
        Index_LUT(Index).Name = "Statusword"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u16
        Index_LUT(Index).R_W(0) = R_WType.RO

        Index = &H6060
        EntrySize = 0
        Index_LUT(Index).Name = "Modes of operation"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i8
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H6061
        EntrySize = 0
        Index_LUT(Index).Name = "ModeOfOperation display"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i8
        Index_LUT(Index).R_W(0) = R_WType.RO

        Index = &H6062
        EntrySize = 0
        Index_LUT(Index).Name = "PosDemand"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i32
        Index_LUT(Index).R_W(0) = R_WType.RO

        Index = &H6063
        EntrySize = 0
        Index_LUT(Index).Name = "Position actual internal value*"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i32
        Index_LUT(Index).R_W(0) = R_WType.RO

        Index = &H6064
        EntrySize = 0
        Index_LUT(Index).Name = "Position actual value*"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i32
        Index_LUT(Index).R_W(0) = R_WType.RO

        Index = &H6065
        EntrySize = 0
        Index_LUT(Index).Name = "Position Err Window"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u32
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H6066
        EntrySize = 0
        Index_LUT(Index).Name = "Position Err Priod"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u16
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H6067
        EntrySize = 0
        Index_LUT(Index).Name = "Position Reach Window"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u32
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H6068
        EntrySize = 0
        Index_LUT(Index).Name = "Position Reach Priod"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u16
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H606B
        EntrySize = 0
        Index_LUT(Index).Name = "Velocity demand value"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i32
        Index_LUT(Index).R_W(0) = R_WType.RO

        Index = &H606C
        EntrySize = 0
        Index_LUT(Index).Name = "Velocity actual value"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i32
        Index_LUT(Index).R_W(0) = R_WType.RO

        Index = &H606D
        EntrySize = 0
        Index_LUT(Index).Name = "Velocity Reach Window"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u16
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H606E
        EntrySize = 0
        Index_LUT(Index).Name = "Velocity Reach Period"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u16
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H606F
        EntrySize = 0
        Index_LUT(Index).Name = "Velocity Thershold Window"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u16
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H6070
        EntrySize = 0
        Index_LUT(Index).Name = "Velocity Thershold Period"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u16
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H6071
        EntrySize = 0
        Index_LUT(Index).Name = "Target Torque"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i16
        Index_LUT(Index).R_W(0) = R_WType.RW

        ' &H6072 has no block, so it keeps the Empty VAR from the reset loop.
        Index = &H6073
        EntrySize = 0
        Index_LUT(Index).Name = "Current Continuous"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u16
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H6074
        EntrySize = 0
        Index_LUT(Index).Name = "Current demand value"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i16
        Index_LUT(Index).R_W(0) = R_WType.RO

        Index = &H6075
        EntrySize = 0
        Index_LUT(Index).Name = "Current Peak"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u32
        Index_LUT(Index).R_W(0) = R_WType.RW

        ' &H6076 has no block and stays Empty.
        Index = &H6077
        EntrySize = 0
        Index_LUT(Index).Name = "Current actual value"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i16
        Index_LUT(Index).R_W(0) = R_WType.RO

        ' &H6078 and &H6079 have no block and stay Empty.
        Index = &H607A
        EntrySize = 0
        Index_LUT(Index).Name = "Target Position"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i32
        Index_LUT(Index).R_W(0) = R_WType.RW

        ' First ARRAY entry: EntrySize 2 makes ReDim build 3 elements, so DataType becomes u16,
        ' i32, i32 and R_W becomes RO, RW, RW for subindexes 0, 1 and 2. Subindex 0 is the
        ' read-only u16 element and subindexes 1 and 2 hold the two values.
        Index = &H607B
        EntrySize = 2
        Index_LUT(Index).Name = "Position range limit"
        Index_LUT(Index).ObjectCode = OBType.ARRAY
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u16
        Index_LUT(Index).R_W(0) = R_WType.RO
        Index_LUT(Index).DataType(1) = DType.Datatype_i32
        Index_LUT(Index).R_W(1) = R_WType.RW
        Index_LUT(Index).DataType(2) = DType.Datatype_i32
        Index_LUT(Index).R_W(2) = R_WType.RW

        Index = &H607C
        EntrySize = 0
        Index_LUT(Index).Name = "Home Offset"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i32
        Index_LUT(Index).R_W(0) = R_WType.RW

        ' Same layout as &H607B. The size and the fill lines must change together: setting
        ' EntrySize to 1 alone would make ReDim build two elements, and the write to DataType(2)
        ' would throw IndexOutOfRangeException.
        Index = &H607D
        EntrySize = 2
        Index_LUT(Index).Name = "Software position limit"
        Index_LUT(Index).ObjectCode = OBType.ARRAY
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u16
        Index_LUT(Index).R_W(0) = R_WType.RO
        Index_LUT(Index).DataType(1) = DType.Datatype_i32
        Index_LUT(Index).R_W(1) = R_WType.RW
        Index_LUT(Index).DataType(2) = DType.Datatype_i32
        Index_LUT(Index).R_W(2) = R_WType.RW

        ' &H607E has no block and stays Empty.
        Index = &H607F
        EntrySize = 0
        Index_LUT(Index).Name = "Application maximum Velocity"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u32
        Index_LUT(Index).R_W(0) = R_WType.RW

        ' &H6080 has no block and stays Empty.
        Index = &H6081
        EntrySize = 0
        Index_LUT(Index).Name = "Profile Max velocity"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u32
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H6082
        EntrySize = 0
        Index_LUT(Index).Name = "Profile End Velocity"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u32
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H6083
        EntrySize = 0
        Index_LUT(Index).Name = "Profile acceleration"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u32
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H6084
        EntrySize = 0
        Index_LUT(Index).Name = "Profile deceration"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u32
        Index_LUT(Index).R_W(0) = R_WType.RW

        Index = &H6085
        EntrySize = 0
        Index_LUT(Index).Name = "Qick stop deceleration"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u32
        Index_LUT(Index).R_W(0) = R_WType.RW

        ' &H6086 has no block and stays Empty.
        Index = &H6087
        EntrySize = 0
        Index_LUT(Index).Name = "Torque slope"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u32
        Index_LUT(Index).R_W(0) = R_WType.RW

        ' &H6088 to &H6097 have no block and stay Empty.
        Index = &H6098
        EntrySize = 0
        Index_LUT(Index).Name = "Home Method"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i8
        Index_LUT(Index).R_W(0) = R_WType.RW

        ' Same three-element ARRAY layout as the position limits, with a read-only u16 subindex 0,
        ' but its two items are u32 instead of i32.
        Index = &H6099
        EntrySize = 2
        Index_LUT(Index).Name = "Home Speed"
        Index_LUT(Index).ObjectCode = OBType.ARRAY
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u16
        Index_LUT(Index).R_W(0) = R_WType.RO
        Index_LUT(Index).DataType(1) = DType.Datatype_u32
        Index_LUT(Index).R_W(1) = R_WType.RW
        Index_LUT(Index).DataType(2) = DType.Datatype_u32
        Index_LUT(Index).R_W(2) = R_WType.RW

        Index = &H609A
        EntrySize = 0
        Index_LUT(Index).Name = "Home Acceration"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u32
        Index_LUT(Index).R_W(0) = R_WType.RW

        ' &H609B to &H60F1 have no block and stay Empty.
        Index = &H60F2
        EntrySize = 0
        Index_LUT(Index).Name = "Positon OptionCode"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u16
        Index_LUT(Index).R_W(0) = R_WType.RW

        ' &H60F3 to &H60FB have no block and stay Empty.
        Index = &H60FC
        EntrySize = 0
        Index_LUT(Index).Name = "Position Demand"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i32
        Index_LUT(Index).R_W(0) = R_WType.RO

        Index = &H60FD
        EntrySize = 0
        Index_LUT(Index).Name = "General Digital Input"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u32
        Index_LUT(Index).R_W(0) = R_WType.RO

        Index = &H60FE
        EntrySize = 0
        Index_LUT(Index).Name = "General Digital Output"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_u32
        Index_LUT(Index).R_W(0) = R_WType.RW

        ' &H60FF is the last slot the reset loop covers, so an index above it cannot be added here
        ' without also widening that loop; otherwise its slot would never get the Empty defaults.
        Index = &H60FF
        EntrySize = 0
        Index_LUT(Index).Name = "Target Velocity"
        Index_LUT(Index).ObjectCode = OBType.VAR
        Index_LUT(Index).EntrySize = EntrySize
        ReDim Index_LUT(Index).DataType(EntrySize)
        ReDim Index_LUT(Index).R_W(EntrySize)
        Index_LUT(Index).DataType(0) = DType.Datatype_i32
        Index_LUT(Index).R_W(0) = R_WType.RW
    End Sub
End Class
