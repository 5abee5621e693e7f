' Builds a table that describes objects by 16-bit index: a name, an object code, a highest
' subindex, and a data type and access right for each subindex. A single shared instance is built
' lazily behind Instance, and its constructor fills the table by running the Table methods one
' after another. Entries built in Table1000 keep DataType and R_W arrays of EntrySize + 1
' elements, so array position equals subindex. After construction, Reload can replace the entry at
' five fixed indices and no others.
Imports System.Threading

Partial Public Class ODTable

    ''' <summary>
    ''' Upper bound 65535 gives 65536 slots, one for every UInt16 value, so any UInt16 index used by
    ''' Reload or the Table methods is in range.
    ''' </summary>
    Public Index_LUT(65535) As CELL

    'Make it singleton class
    Private Shared ReadOnly _instance As New Lazy(Of ODTable)(Function() New ODTable, System.Threading.LazyThreadSafetyMode.ExecutionAndPublication)


    ''' <summary>
    ''' The Table methods each write their own index ranges into Index_LUT; Table1000 runs first,
    ''' and a later method that wrote an index already written here would overwrite it.
    ''' </summary>
    Public Sub New()

        'Table Initialization
        Table1000()
        Table2000()
        Table2200()
        Table2300()
        Table3000()
        Table3100()
        Table3200()
        Table6000()

    End Sub

    ''' <summary>
    ''' Replaces the whole entry at Index rather than merging fields, so the caller's cell must
    ''' carry its own Name, ObjectCode, EntrySize and both arrays.
    ''' </summary>
    Public Sub Reload(ByVal Index As UInt16, ByVal cell As CELL)

        ' Any index outside these five is ignored without an error, so a call for another index
        ' leaves the table unchanged and the caller is not told.
        If Not (Index = &H2005 Or Index = &H2006 Or Index = &H6098 Or Index = &H6060 Or Index = &H6061) Then
            Return
        End If
        Index_LUT(Index) = cell

    End Sub


    ''' <summary>
    ''' Lazy with ExecutionAndPublication runs the constructor once, even when several threads read
    ''' Instance at the same moment, and every reader gets that one table.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As ODTable
        Get
            Return _instance.Value

        End Get
    End Property

    ''' <summary>
    ''' Fills 0x1000 to 0x10FF with placeholders, then overwrites the few indices it defines;
    ''' reordering these steps would let the placeholder loop erase the real entries.
    ''' </summary>
    Private Sub Table1000()

        Dim _index As UInt16
        Dim _subindex As Byte

        _index = &H1000

        ' The loop stops after 0x10FF, when _index reaches 0x1100, so the UInt16 counter never
        ' wraps.
        While _index <= &H10FF

            ' Each placeholder is a VAR with EntrySize 0 and one Null, NoRW slot at subindex 0, so
            ' code that reads DataType(0) or R_W(0) finds a value instead of an unallocated array.
            With Index_LUT(_index)

                .Name = "Empty"
                .ObjectCode = OBType.VAR
                .EntrySize = 0

                ' ReDim x(n) makes n + 1 elements, so EntrySize 0 gives the single subindex 0.
                ReDim .DataType(0)
                ReDim .R_W(0)

                .DataType(0) = DType.Datatype_Null
                .R_W(0) = R_WType.NoRW


            End With

            _index += 1

        End While

        ' _subindex is both EntrySize and the ReDim upper bound; 0 means a plain variable with its
        ' value at subindex 0.
        _subindex = 0

        With Index_LUT(&H1002)

            .Name = "Manufacturer status register"
            .ObjectCode = OBType.VAR
            .EntrySize = _subindex

            ReDim .DataType(_subindex)
            ReDim .R_W(_subindex)

            .DataType(0) = DType.Datatype_u32
            .R_W(0) = R_WType.RO

        End With

        _subindex = 0

        With Index_LUT(&H1008)

            .Name = "Manufacturer device name"
            .ObjectCode = OBType.VAR
            .EntrySize = _subindex

            ReDim .DataType(_subindex)
            ReDim .R_W(_subindex)

            .DataType(0) = DType.Datatype_String
            .R_W(0) = R_WType.RO

        End With

        _subindex = 0

        With Index_LUT(&H1009)

            .Name = "Manufacturer hardware version"
            .ObjectCode = OBType.VAR
            .EntrySize = _subindex

            ReDim .DataType(_subindex)
            ReDim .R_W(_subindex)

            .DataType(0) = DType.Datatype_String
            .R_W(0) = R_WType.RO

        End With

        ' With _subindex 32, ReDim makes 33 slots: subindex 0 is the u8 RO count and subindexes 1
        ' to 32 are u32 RW values.
        _index = &H1010
        _subindex = 32

        Index_LUT(_index).Name = "Store parameters"
        Index_LUT(_index).ObjectCode = OBType.ARRAY
        Index_LUT(_index).EntrySize = _subindex

        ReDim Index_LUT(_index).DataType(_subindex)
        ReDim Index_LUT(_index).R_W(_subindex)

        Index_LUT(_index).DataType(0) = DType.Datatype_u8
        Index_LUT(_index).R_W(0) = R_WType.RO

        ' _i starts at 1 because subindex 0 already holds the count; the loop ends after _i =
        ' _subindex, which fills the last slot the ReDim made.
        Dim _i As Integer = 1

        While _i <= _subindex

            Index_LUT(_index).DataType(_i) = DType.Datatype_u32
            Index_LUT(_index).R_W(_i) = R_WType.RW

            _i += 1

        End While

        ' One u32 RW value at subindex 1 after the u8 RO count at 0, so the arrays have 2
        ' elements.
        _index = &H1011
        _subindex = 1

        Index_LUT(_index).Name = "Restore default parameters"
        Index_LUT(_index).ObjectCode = OBType.ARRAY
        Index_LUT(_index).EntrySize = _subindex

        ReDim Index_LUT(_index).DataType(_subindex)
        ReDim Index_LUT(_index).R_W(_subindex)

        Index_LUT(_index).DataType(0) = DType.Datatype_u8
        Index_LUT(_index).R_W(0) = R_WType.RO

        Index_LUT(_index).DataType(1) = DType.Datatype_u32
        Index_LUT(_index).R_W(1) = R_WType.RW

        ' RECORD with four u32 values at subindexes 1 to 4, all RO like the count at 0, so nothing
        ' in this entry is marked writable.
        _index = &H1018
        _subindex = 4

        Index_LUT(_index).Name = "Identity object"
        Index_LUT(_index).ObjectCode = OBType.RECORD
        Index_LUT(_index).EntrySize = _subindex

        ReDim Index_LUT(_index).DataType(_subindex)
        ReDim Index_LUT(_index).R_W(_subindex)

        Index_LUT(_index).DataType(0) = DType.Datatype_u8
        Index_LUT(_index).R_W(0) = R_WType.RO

        Index_LUT(_index).DataType(1) = DType.Datatype_u32
        Index_LUT(_index).R_W(1) = R_WType.RO

        Index_LUT(_index).DataType(2) = DType.Datatype_u32
        Index_LUT(_index).R_W(2) = R_WType.RO

        Index_LUT(_index).DataType(3) = DType.Datatype_u32
        Index_LUT(_index).R_W(3) = R_WType.RO

        Index_LUT(_index).DataType(4) = DType.Datatype_u32
        Index_LUT(_index).R_W(4) = R_WType.RO

        ' A single DOMAIN value at subindex 0 with EntrySize 0, marked RO.
        _index = &H1021
        _subindex = 0

        Index_LUT(_index).Name = "Store EDS"
        Index_LUT(_index).ObjectCode = OBType.VAR
        Index_LUT(_index).EntrySize = _subindex

        ReDim Index_LUT(_index).DataType(_subindex)
        ReDim Index_LUT(_index).R_W(_subindex)

        Index_LUT(_index).DataType(0) = DType.Datatype_DOMAIN
        Index_LUT(_index).R_W(0) = R_WType.RO

        '----------------------------------------------------------------------------------
        'Rx PDO Mapping
        '----------------------------------------------------------------------------------

        _index = &H1600
        ' Each of 0x1600 to 0x1603 has the same layout: a u8 RW count at subindex 0 (Apply in
        ' SettingFieldbus writes it 0, then the entries, then the count) and four u32 RW mapping
        ' slots at 1 to 4.
        _subindex = 4

        Index_LUT(_index).Name = "RX PDO Mapping 0"
        Index_LUT(_index).ObjectCode = OBType.ARRAY
        Index_LUT(_index).EntrySize = _subindex

        ReDim Index_LUT(_index).DataType(_subindex)
        ReDim Index_LUT(_index).R_W(_subindex)

        Index_LUT(_index).DataType(0) = DType.Datatype_u8
        Index_LUT(_index).R_W(0) = R_WType.RW

        ' _i is shared across all the mapping blocks and is set back to 1 before each loop;
        ' leaving out a reset would skip the fill, because _i already exceeds 4 from the previous
        ' block.
        _i = 1

        While _i <= _subindex

            Index_LUT(_index).DataType(_i) = DType.Datatype_u32
            Index_LUT(_index).R_W(_i) = R_WType.RW

            _i += 1

        End While

        _index = &H1601
        _subindex = 4

        Index_LUT(_index).Name = "RX PDO Mapping 1"
        Index_LUT(_index).ObjectCode = OBType.ARRAY
        Index_LUT(_index).EntrySize = _subindex

        ReDim Index_LUT(_index).DataType(_subindex)
        ReDim Index_LUT(_index).R_W(_subindex)

        Index_LUT(_index).DataType(0) = DType.Datatype_u8
        Index_LUT(_index).R_W(0) = R_WType.RW

        _i = 1

        While _i <= _subindex

            Index_LUT(_index).DataType(_i) = DType.Datatype_u32
            Index_LUT(_index).R_W(_i) = R_WType.RW

            _i += 1

        End While

        _index = &H1602
        _subindex = 4

        Index_LUT(_index).Name = "RX PDO Mapping 2"
        Index_LUT(_index).ObjectCode = OBType.ARRAY
        Index_LUT(_index).EntrySize = _subindex

        ReDim Index_LUT(_index).DataType(_subindex)
        ReDim Index_LUT(_index).R_W(_subindex)

        Index_LUT(_index).DataType(0) = DType.Datatype_u8
        Index_LUT(_index).R_W(0) = R_WType.RW

        _i = 1

        While _i <= _subindex

            Index_LUT(_index).DataType(_i) = DType.Datatype_u32
            Index_LUT(_index).R_W(_i) = R_WType.RW

            _i += 1

        End While

        _index = &H1603
        _subindex = 4

        Index_LUT(_index).Name = "RX PDO Mapping 3"
        Index_LUT(_index).ObjectCode = OBType.ARRAY
        Index_LUT(_index).EntrySize = _subindex

        ReDim Index_LUT(_index).DataType(_subindex)
        ReDim Index_LUT(_index).R_W(_subindex)

        Index_LUT(_index).DataType(0) = DType.Datatype_u8
        Index_LUT(_index).R_W(0) = R_WType.RW

        _i = 1

        While _i <= _subindex

            Index_LUT(_index).DataType(_i) = DType.Datatype_u32
            Index_LUT(_index).R_W(_i) = R_WType.RW

            _i += 1

        End While

        '----------------------------------------------------------------------------------
        'Tx PDO Mapping
        '----------------------------------------------------------------------------------

        _index = &H1A00
        ' 0x1A00 to 0x1A03 mirror the Rx mapping layout: a u8 RW count and four u32 RW slots.
        _subindex = 4

        ' Unlike 0x1018, the count at subindex 0 here is RW as well as the four slots, so all five
        ' positions of each Tx mapping entry are writable.
        Index_LUT(_index).Name = "TX PDO Mapping 0"
        Index_LUT(_index).ObjectCode = OBType.ARRAY
        Index_LUT(_index).EntrySize = _subindex

        ReDim Index_LUT(_index).DataType(_subindex)
        ReDim Index_LUT(_index).R_W(_subindex)

        Index_LUT(_index).DataType(0) = DType.Datatype_u8
        Index_LUT(_index).R_W(0) = R_WType.RW

        _i = 1

        While _i <= _subindex

            Index_LUT(_index).DataType(_i) = DType.Datatype_u32
            Index_LUT(_index).R_W(_i) = R_WType.RW

            _i += 1

        End While

        _index = &H1A01
        _subindex = 4

        Index_LUT(_index).Name = "TX PDO Mapping 1"
        Index_LUT(_index).ObjectCode = OBType.ARRAY
        Index_LUT(_index).EntrySize = _subindex

        ReDim Index_LUT(_index).DataType(_subindex)
        ReDim Index_LUT(_index).R_W(_subindex)

        Index_LUT(_index).DataType(0) = DType.Datatype_u8
        Index_LUT(_index).R_W(0) = R_WType.RW

        _i = 1

        While _i <= _subindex

            Index_LUT(_index).DataType(_i) = DType.Datatype_u32
            Index_LUT(_index).R_W(_i) = R_WType.RW

            _i += 1

        End While

        _index = &H1A02
        _subindex = 4

        Index_LUT(_index).Name = "TX PDO Mapping 2"
        Index_LUT(_index).ObjectCode = OBType.ARRAY
        Index_LUT(_index).EntrySize = _subindex

        ReDim Index_LUT(_index).DataType(_subindex)
        ReDim Index_LUT(_index).R_W(_subindex)

        Index_LUT(_index).DataType(0) = DType.Datatype_u8
        Index_LUT(_index).R_W(0) = R_WType.RW

        _i = 1

        While _i <= _subindex

            Index_LUT(_index).DataType(_i) = DType.Datatype_u32
            Index_LUT(_index).R_W(_i) = R_WType.RW

            _i += 1

        End While

        _index = &H1A03
        _subindex = 4

        Index_LUT(_index).Name = "TX PDO Mapping 3"
        Index_LUT(_index).ObjectCode = OBType.ARRAY
        Index_LUT(_index).EntrySize = _subindex

        ReDim Index_LUT(_index).DataType(_subindex)
        ReDim Index_LUT(_index).R_W(_subindex)

        Index_LUT(_index).DataType(0) = DType.Datatype_u8
        Index_LUT(_index).R_W(0) = R_WType.RW

        _i = 1

        While _i <= _subindex

            Index_LUT(_index).DataType(_i) = DType.Datatype_u32
            Index_LUT(_index).R_W(_i) = R_WType.RW

            ' After the last loop, every index in 0x1000 to 0x10FF not named above is still an
            ' Empty placeholder. The Rx and Tx mapping indices lie outside that range, so they
            ' were not set by the placeholder loop and are filled only by the blocks above.
            _i += 1

        End While

    End Sub

End Class
