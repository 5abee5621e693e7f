''' <summary>
''' Writes debug text either to the trace output (DBG) or to the logger (FDBG) and raises DBGmessage
''' with the text. Overloads turn bit arrays, byte arrays and integers into text first.
''' </summary>
Module ModuleDebug
    Public Event DBGmessage(ByVal msg As String)
    Public Sub DBG(ByVal str As String, Optional ByVal isNewLine As Boolean = True)
        Dim outStr = str
        ' The line break goes only to the trace output; DBGmessage receives str unchanged.
        If (isNewLine) Then outStr += vbCrLf
        Trace.Write(outStr)
        RaiseEvent DBGmessage(str)
    End Sub

    Public Sub FDBG(ByVal str As String, Optional ByVal isNewLine As Boolean = True)
        Dim outStr = str
        If (isNewLine) Then outStr += vbCrLf
        WriteLogger(outStr)
        RaiseEvent DBGmessage(str)
    End Sub

    Public Function IndexName(ByVal index As ComLib.ODList) As String
        Return [Enum].GetName(GetType(ComLib.ODList), index)
    End Function

    Public Sub DBG(ByVal ba As BitArray)
        Dim sb As New Text.StringBuilder
        For Each b In ba
            ' Bits are written in index order, so bit 0 is the leftmost character.
            sb.Append(IIf(b, "1", "0"))
        Next
        DBG(sb.ToString)
    End Sub

    Public Sub DBG(ByVal val() As Byte)
        Dim sb As New Text.StringBuilder
        For i = 0 To val.Count - 1
            ' Bytes are written as decimal numbers, each followed by a space.
            sb.Append(val(i) & " ")
        Next
        sb.Append(vbCrLf)
        DBG(sb.ToString)
    End Sub

    Public Sub DBG(ByVal val As Object)
        Dim str As String = Convert.ToString(val, 2)
        If (TypeOf val Is Int32) Then
            ' Padding gives a fixed bit width, for example Int16 5 gives 0000000000000101.
            str = str.PadLeft(32, "0")
        ElseIf (TypeOf val Is Int16) Then
            str = str.PadLeft(16, "0")
        End If
        DBG(str)
    End Sub

End Module
