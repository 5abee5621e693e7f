' A plain stand-in for the outside IL compiler CAss2Byte.exe, written from its caller Script_IL_Editor (Script_IL_Editor.vb).

''' <summary>
''' Called by Script_IL_Editor's Compiler button through Shell as
'''   "CAss2Byte.exe" "program.txt" "folder"
''' It reads the IL program the editor saved and writes folder\byte.bin, the 16384-byte VM flash image
''' that To FLASH sends, and folder\LogMsg.log, the text the editor shows under Output.
''' An IL line is one of the script's functions (OutputScriptAsm2.FunctionTable) by name, any case,
''' followed by exactly its count of operands, split by spaces, tabs or commas: numbers, 0x hex, IRn
''' or FRn. Blank lines and lines starting with ";" hold no code. Each line is coded as a script step
''' of OutputScriptAsm2, its number word being the 0-based line index, the value the editor writes as
''' a breakpoint (ListBP index). A zero word closes the code, 0xFF fills the rest, and the last word
''' holds the VM version 5, which the editor leaves in place and checks when it loads the flash back.
''' With any error the log lists the lines and no byte.bin is written.
''' </summary>
Module CAss2Byte

    Private Const VIRTUAL_MACHINE_VERSION_NUM As UShort = 5

    Function Main(ByVal args() As String) As Integer
        Dim path As String = args(0)
        Dim folderPath As String = args(1)
        Dim lines() As String = File.ReadAllLines(path)
        Dim code As New List(Of Byte)
        Dim errors As New List(Of String)
        Dim count As Integer = 0

        For i As Integer = 0 To lines.Length - 1
            Dim tokens() As String = lines(i).Split(New Char() {" "c, ControlChars.Tab, ","c}, StringSplitOptions.RemoveEmptyEntries)
            If tokens.Length = 0 OrElse tokens(0).StartsWith(";") Then Continue For

            Dim opcode As Integer = 0
            Dim paramNum As Integer = 0
            For f As Integer = 0 To OutputScriptAsm2.FunctionTable.Length - 1
                Dim entry() As String = Split(OutputScriptAsm2.FunctionTable(f), " ")
                If String.Equals(entry(0), tokens(0), StringComparison.OrdinalIgnoreCase) Then
                    opcode = f + 1
                    paramNum = CInt(entry(1))
                End If
            Next

            If opcode = 0 Then
                errors.Add("Line " & (i + 1) & ": unknown instruction """ & tokens(0) & """")
            ElseIf tokens.Length - 1 <> paramNum Then
                errors.Add("Line " & (i + 1) & ": " & tokens(0) & " takes " & paramNum & " operand(s), " & (tokens.Length - 1) & " given")
            Else
                OutputScriptAsm2.AddStep(code, i, opcode, tokens.Skip(1).ToList)
                count += 1
            End If
        Next
        code.AddRange(BitConverter.GetBytes(CUShort(0)))

        Directory.CreateDirectory(folderPath)
        If errors.Count > 0 Then
            errors.Add(path & ": " & errors.Count & " error(s), no byte code written.")
            File.WriteAllLines(folderPath & "\LogMsg.log", errors)
            Return 1
        End If

        Dim image(Math.Max(OutputScriptAsm2.FLASHSIZE, (code.Count + 12 + 3) \ 4 * 4) - 1) As Byte
        For i As Integer = 0 To image.Length - 1
            image(i) = If(i < code.Count, code(i), CByte(&HFF))
        Next
        BitConverter.GetBytes(VIRTUAL_MACHINE_VERSION_NUM).CopyTo(image, image.Length - 2)
        File.WriteAllBytes(folderPath & "\byte.bin", image)

        File.WriteAllText(folderPath & "\LogMsg.log", path & ": " & count & " instruction(s), " & code.Count & " bytes of byte code." & vbCrLf)
        Return 0
    End Function

End Module
