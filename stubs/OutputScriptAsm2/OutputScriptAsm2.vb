' A plain stand-in for the outside script assembler OutputScriptAsm2.exe, written from its caller Script.ExecMachineCode (Script.Files.vb).

''' <summary>
''' Called by Script.ExecMachineCode through Shell as
'''   "OutputScriptAsm2.exe" "script.txt" outputFolder flashBegin
''' It reads the script .txt that Script.WriteToFile writes ("#New ..." page headers, then one step a
''' line: "name count p1 ... p8") and writes outputFolder\MachineBin.bin, the VM flash image that
''' ExecMachineCode reads back: the code of every step from byte 0, then 0xFF (erased flash) to the end
''' of the 16384-byte area. The program appends the compressed source after the code (CodeSize) and
''' writes the trailer in the last 12 bytes. flashBegin, the origin of the VM area, needs no place in
''' the image, as all jumps are step numbers.
'''
''' Encoding of a step, little-endian 16-bit words, as the CRC and the trailer read them:
'''   word 0  the step's 0-based number over all pages (StepConvert2BP, the value a breakpoint holds)
'''   word 1  opcode: the step's place in FunctionTable plus 1
'''   word 2  the kind of each parameter, 2 bits each from bit 0: 0 integer, 1 IR, 2 FR (the script's
'''           own operand flags) and 3 a number with a fraction
'''   then one 32-bit value for each of the step's count parameters: Int32, register number or Single.
''' A zero word closes the code, so the last two code bytes are never 0xFF and CodeSize finds the end.
''' </summary>
Module OutputScriptAsm2

    ''' <summary>
    ''' The script's functions with their parameter counts, in the order of Script.Chk_FunctionName
    ''' (Script.FunctionNames.vb). CAss2Byte uses the same table and encoding.
    ''' </summary>
    Friend ReadOnly FunctionTable() As String = {
        "SetPositionTrackingParam 4", "SetVelocityTrackingParam 2", "SetPositionLoopGain 1",
        "SetVelocityLoopGain 4", "SetCurrentLoopGain 2", "PositionMove 6", "VelocityMove 4",
        "DirectVelocity 1", "CurrentMove 2", "WaitMoveDone 3", "WaitPosition 5", "WaitDelayTime 1",
        "SetPositionLimit 2", "SetVelocityLimit 1", "SetCurrentLimit 3", "MotorOn 1", "Home 8",
        "DirectPosition 1", "MotorOff 1", "DirectTorque 1", "DirectVoltage 2", "Script_Exit 1",
        "Unconditional_Jump 4", "ForLoop_Jump 5", "Conditional_Jump_Int 6", "IfRegisterSet 7", "Label 2",
        "IntMath 6", "FloatMath 6", "Conditional_Jump_Float 6", "GetSetRegister 3", "End 1", "DIn_Jump 4"}

    ''' <summary>
    ''' 16384 bytes: the FLASH_VM area of 0x2000 words in the linker file (Script.MakeLinkfile), the
    ''' last 12 of them kept for the trailer.
    ''' </summary>
    Friend Const FLASHSIZE As Integer = 16384
    Private Const TRAILERSIZE As Integer = 12

    Function Main(ByVal args() As String) As Integer
        Dim scriptPath As String = args(0)
        Dim outFolder As String = args(1)
        Dim code As New List(Of Byte)
        Dim stepNum As Integer = 0

        For Each line As String In File.ReadAllLines(scriptPath)
            Dim str_array() As String = Split(line, " ")
            If str_array(0) = "#New" Or str_array.Length < 2 Then Continue For

            Dim opcode As Integer = Array.IndexOf(FunctionTable, str_array(0) & " " & str_array(1)) + 1
            If opcode = 0 Then
                Console.Error.WriteLine(scriptPath & ": unknown function """ & str_array(0) & " " & str_array(1) & """ in step " & (stepNum + 1))
                Return 1
            End If

            ' Slots past the count are empty in the file; only the first count ones are code.
            Dim params As New List(Of String)
            For n As Integer = 0 To CInt(str_array(1)) - 1
                params.Add(If(n + 2 < str_array.Length, str_array(n + 2), ""))
            Next
            AddStep(code, stepNum, opcode, params)
            stepNum += 1
        Next
        code.AddRange(BitConverter.GetBytes(CUShort(0)))

        ' Code too long for the area still gets written, so the program's own size check refuses it.
        Dim image(Math.Max(FLASHSIZE, (code.Count + TRAILERSIZE + 3) \ 4 * 4) - 1) As Byte
        For i As Integer = 0 To image.Length - 1
            image(i) = If(i < code.Count, code(i), CByte(&HFF))
        Next
        Directory.CreateDirectory(outFolder)
        File.WriteAllBytes(outFolder & "\MachineBin.bin", image)
        Return 0
    End Function

    ''' <summary>
    ''' Appends one step: its number, opcode and kinds words, then a 32-bit value for each parameter.
    ''' Text that is neither a number nor a register (a label's name) is 0; the jump's target step is
    ''' already in its first parameter (Script.Cal_LabelToStep).
    ''' </summary>
    Friend Sub AddStep(ByVal code As List(Of Byte), ByVal stepNum As Integer, ByVal opcode As Integer, ByVal params As List(Of String))
        Dim kinds As Integer = 0
        Dim values As New List(Of Byte)

        For k As Integer = 0 To params.Count - 1
            Dim p As String = params(k).Trim.ToUpper
            Dim kind As Integer = 0
            Dim value As Integer = 0
            If (p.StartsWith("IR") Or p.StartsWith("FR")) AndAlso IsNumeric(p.Substring(2)) Then
                kind = If(p.StartsWith("IR"), 1, 2)
                value = CInt(p.Substring(2))
            ElseIf p.StartsWith("0X") Then
                value = Convert.ToInt32(p.Substring(2), 16)
            ElseIf IsNumeric(p) AndAlso (p.Contains(".") Or p.Contains("E")) Then
                kind = 3
                value = BitConverter.ToInt32(BitConverter.GetBytes(CSng(Val(p))), 0)
            ElseIf IsNumeric(p) Then
                value = CInt(Val(p))
            End If
            kinds = kinds Or (kind << (2 * k))
            values.AddRange(BitConverter.GetBytes(value))
        Next

        code.AddRange(BitConverter.GetBytes(CUShort(stepNum)))
        code.AddRange(BitConverter.GetBytes(CUShort(opcode)))
        code.AddRange(BitConverter.GetBytes(CUShort(kinds)))
        code.AddRange(values)
    End Sub

End Module
