Imports System.Text.RegularExpressions


Module ModuleRegex
    ''' <summary>
    ''' Allows at most 8 hex digits, i.e. 32 bits.
    ''' </summary>
    Public Const Int32HexString As String = "^0[xX]{1}[0-9a-fA-F]{1,8}\b"              '0x1 or 0xF or 0x100 or 0xF0D00000 ... etc
    Public Const HexString As String = "^0[xX]{1}[0-9a-fA-F]{1}[0-9a-fA-F]*$\b"        '0x[x] x must be natural number
    Public Const BinaryString As String = "^0b[01]*$\b"                   '0b00, 0x010, .... 'it matches composed by [01]....ex. 0b001010040 is illegal


#Region " --- Public Method --- "
    Public Function VerifyData(ByVal str As String, _
                               ByVal minus As Boolean, _
                               ByVal dot As Boolean, _
                               ByVal minValue As Object, _
                               ByVal maxValue As Object, _
                               ByVal convertToCnt As String) As Object

        ' With minus and dot both set this builds ^-?\d+(\.\d+)?(E{1}[+-]{1}\d+)?$. It accepts
        ' "-1.5E+3" and rejects "+1", ".5" and "1e+3".
        Dim pattern As String = "^"
        If minus Then pattern &= "-?"           '-?
        pattern &= "\d+"                        '\d+
        If dot Then pattern &= "(\.\d+)?"       '(\.\d+)?
        pattern &= "(E{1}[+-]{1}\d+)?"          '(E{1}[+-]{1}\d+)? -->  E(+|-)dddd
        pattern &= "$"                          '$

        'verify data is num ber
        If Regex.IsMatch(str, pattern) Then

            'convert to double or long
            Dim num As Object = Nothing
            If dot Then
                num = Convert.ToDouble(str)
            Else
                Dim lng As Long
                If Not Long.TryParse(str, lng) Then Return False
                num = lng
            End If

            'convert to count according to unit
            Select Case convertToCnt
                ' Scaled to counts before the bounds check, so limits must be given in counts.
                Case "P" : num *= UnitToCnt_P
                Case "V" : num *= UnitToCnt_V
                Case "A" : num *= UnitToCnt_A
                Case "NaN" 'To suppress NaN string
                Case Else
                    'do nothing
            End Select

            'verify boundary
            If minValue IsNot Nothing AndAlso maxValue IsNot Nothing Then
                ' A '>' prefix makes the lower bound exclusive: ">0" rejects 0 and accepts 0.1.
                If minValue.ToString.Contains(">") Then
                    If num <= minValue.ToString.Split(">"c)(1) Then Return False
                Else
                    If num < minValue Then Return False
                End If
                ' A '<' prefix likewise makes the upper bound exclusive.
                If maxValue.ToString.Contains("<") Then
                    If num >= maxValue.ToString.Split("<"c)(1) Then Return False
                Else
                    If num > maxValue Then Return False
                End If
            End If

        Else : Return False
        End If

        'succeed to verify
        Return True

    End Function

    Public Function VerifyMatch(ByVal target As String, ByVal pattern As String) As Boolean
        Return Regex.IsMatch(target, pattern)
    End Function

    ''' <summary>
    ''' insert " " between words matching [a-z][A-Z] or [A-Z][a-z]
    ''' </summary>
    ''' <param name="str"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CamelCase(ByVal str As String) As String
        ' Splits "MotorPIDGain" into "Motor PID Gain": a space goes after a lowercase letter
        ' before a capital, and after a capital before a capitalised word.
        Return Regex.Replace(str, _
                             ("([a-z](?=[A-Z])|[A-Z](?=[A-Z][a-z]))"), _
                             "$1 ")
    End Function

#End Region

End Module
