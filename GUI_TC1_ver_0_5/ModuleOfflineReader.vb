' Holds parameter values, feature revisions and digital pin counts and names for offline use,
' filled from comma-separated "name=value" text and read by the rest of the program.
' clearOfflineDic empties the stored data before a new set is loaded, because the name lists
' otherwise keep growing. offlineEmptyCheck reports whether usable data exists. Lookups return an
' empty string or zero instead of throwing when an entry is missing.
Imports System.Reflection
Imports System.Collections.Concurrent
Imports ComLib

Module ModuleOfflineReader

#Region " --- Private Variable --- "

    ''' <summary>
    ''' Keyed by ODList index; the concurrent dictionary allows adds and reads from several threads.
    ''' </summary>
    Private offlineParamDic As New ConcurrentDictionary(Of ODList, Object)
    Private featureDic As New Dictionary(Of String, UShort)

    'pin define: online pin count
    Private offlineDInFunctionCount(2) As Integer '[OnOff, LmtP, LmtN]
    Private offlineDOutFunctionCount(2) As Integer '[MotionComp, MotionErr, BrkCtrl]

    'pin define: online pin name
    Private offlineDInFuncNames As New List(Of String)
    Private offlineDOutFuncNames As New List(Of String)

#End Region

#Region " --- Property --- "
    ''' <summary>
    ''' Returns the backing array itself, not a copy, so a caller that changes an element changes
    ''' the stored count.
    ''' </summary>
    Public ReadOnly Property Offline_DInPinCount As Integer()
        Get
            Return offlineDInFunctionCount
        End Get
    End Property

    Public ReadOnly Property Offline_DOutPinCount As Integer()
        Get
            Return offlineDOutFunctionCount
        End Get
    End Property

    ''' <summary>
    ''' ToArray builds a new copy on each read, unlike the pin-count properties.
    ''' </summary>
    Public ReadOnly Property Offline_DIFuncName_LUT As String()
        Get
            Return offlineDInFuncNames.ToArray
        End Get
    End Property

    Public ReadOnly Property Offline_DOFuncName_LUT As String()
        Get
            Return offlineDOutFuncNames.ToArray
        End Get
    End Property
#End Region

#Region " --- Sub --- "
    ''' <summary>
    ''' Clear Offline Dictionary
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub clearOfflineDic()
        offlineParamDic.Clear()
        featureDic.Clear()
        offlineDInFuncNames.Clear()
        ' Pin counts are not reset here; they keep their last values until the
        ' offlineSet...PinCount subs run again.
        offlineDOutFuncNames.Clear()
    End Sub

    ''' <summary>
    ''' Add to Offline Dictionary
    ''' </summary>
    ''' <param name="index"></param>
    ''' <param name="value"></param>
    ''' <remarks></remarks>
    Public Sub offlineDicAdd(ByVal index As ODList, ByVal value As Object)
        ' TryAdd ignores a second value for an index that is already present, so the first loaded
        ' value is the one kept.
        offlineParamDic.TryAdd(index, value)
    End Sub

    ''' <summary>
    ''' Check if the Offline Data is Empty
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function offlineEmptyCheck() As Boolean
        ' At FileVersion 1 or below the offline data counts as empty, whatever the dictionary
        ' holds.
        If FileVersion <= 1 Then
            Return True
        Else
            Return IIf(offlineParamDic.Count <= 0, True, False)
        End If
    End Function

    ''' <summary>
    ''' Get the Offline value by idx
    ''' </summary>
    ''' <param name="idx"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function offlineGetValue(ByVal idx As ODList) As Object
        If offlineParamDic.ContainsKey(idx) Then
            ' Non-numeric stored values come back as an empty string, the same as missing indexes.
            If Not IsNumeric(offlineParamDic(idx)) Then
                Return ""
            End If
            Return offlineParamDic(idx)
        Else
            Return ""
        End If
    End Function

    Public Sub offlineSetDInPinCount(ByVal str As String)
        Dim strs As String() = str.Split(","c)
        For i As Integer = 0 To strs.Length - 1
            ' Entry i fills slot i, so "OnOff=2,LmtP=1,LmtN=1" gives {2,1,1}; the text before '='
            ' is ignored, and Val turns a non-numeric count into 0.
            offlineDInFunctionCount(i) = Val(strs(i).Split("="c)(1))
        Next
    End Sub

    Public Sub offlineSetDOutPinCount(ByVal str As String)
        Dim strs As String() = str.Split(","c)
        For i As Integer = 0 To strs.Length - 1
            offlineDOutFunctionCount(i) = Val(strs(i).Split("="c)(1))
        Next
    End Sub

    ''' <summary>
    ''' Names are appended; clearOfflineDic empties these lists, so another call without a clear adds
    ''' to the old names.
    ''' </summary>
    Public Sub offlineSetDInNames(ByVal str As String)
        Dim strs As String() = str.Split(","c)
        For i As Integer = 0 To strs.Length - 1
            offlineDInFuncNames.Add(strs(i))
        Next
    End Sub

    Public Sub offlineSetDOutNames(ByVal str As String)
        Dim strs As String() = str.Split(","c)
        For i As Integer = 0 To strs.Length - 1
            offlineDOutFuncNames.Add(strs(i))
        Next
    End Sub

    Public Sub offlineSetFeatureVersion(ByVal versions As String)
        featureDic.Clear()
        Dim tp As Type = GetType(DriverFeatureRevision)
        Dim fi As FieldInfo() = tp.GetFields()
        Dim str() As String = versions.Split(","c)
        For i As Integer = 0 To str.Length - 1
            Dim mystr() As String = str(i).Split("="c)
            ' Each pair must be name=number. Convert.ToUInt16 throws on text or on values outside
            ' 0 to 65535, and Add throws on a repeated name.
            featureDic.Add(mystr(0), Convert.ToUInt16(mystr(1)))
        Next
    End Sub

    Public Function offlineGetFeatureVersion(ByVal str As String) As UShort
        If Not featureDic.ContainsKey(str) Then
            ' Unknown names are logged and read as revision 0.
            DBG("Not contain key.", True)
            Return 0
        Else
            Return featureDic(str)
        End If
    End Function

#End Region

End Module
