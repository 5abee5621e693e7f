' Loads a script text file through an open dialog and converts script values into register text.
' LoadFile validates and loads the chosen file, then resets the run controls and the undo and redo
' stacks. The two ValueRegConvert functions scale numeric text by a multiplier, or keep an IR/FR
' register reference whose index is in range.
Imports System.IO
Imports TabControlHelper
Imports GUI_TC1.ComLib

Partial Public Class Script
    Inherits System.Windows.Forms.Form
    Implements IActivate

    'Lưu giá trị hiện tại của biến trung gian khi script run

    Private Sub LoadFile()
        Dim fileOpen = New OpenFileDialog()
        With fileOpen
            .Filter = "txt files (*.txt)|*.txt"
            .Title = "Open Script Text File"
        End With
        If fileOpen.ShowDialog() = DialogResult.OK Then
            ' functionPath is set before either check, so it holds the chosen path even when a
            ' format error makes the method return early.
            functionPath = fileOpen.FileName
            If Not functionPath Is Nothing Then
                Try
                    CheckFileFormat()
                Catch ex As ApplicationException
                    ModuleCrossThreads.ShowWarning(Me, "File format is not correct !", True, "Warning")
                    Return
                End Try
                Try
                    LoadFunctions2()
                Catch ex As ArgumentOutOfRangeException
                    ModuleCrossThreads.ShowWarning(Me, "File format is not correct !", True, "Warning")
                    Return
                End Try
                ' Run, step, stop and pause are disabled after every successful load, so a newly
                ' loaded script never starts from button states left by the previous one.
                ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbRun, False)
                ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbStep, False)
                ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbStop, False)
                ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbPause, False)

                ' Undo history belongs to the previous script, so both stacks are emptied and the
                ' undo buttons are disabled with them.
                Forward_Stack.Clear()
                Operate_Stack.Clear()
                ModuleCrossThreads.ToolStripButtonEnabled(Me, StripBtn_Undo, False)
                ModuleCrossThreads.ToolStripButtonEnabled(Me, StripBtn_CaclUndo, False)

                ' Save-to-ROM and memory are enabled only while connected and when no format
                ' problem was flagged; the flag is then cleared for the next load.
                If flag_ConnectStatus = True And fileFormatNotCorrect = False Then
                    ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbSaveToRom, True)
                    ModuleCrossThreads.ToolStripButtonEnabled(Me, StripBtn_Memory, True)
                End If

                If fileFormatNotCorrect Then
                    fileFormatNotCorrect = False
                End If

                askSaveFile = False
                TopMost = False

            End If
        End If
    End Sub
    Private Sub ToolStripButton_Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImport.Click
        LoadFile()
    End Sub
    Private Function ValueRegConvert(ByVal Txt As String, ByVal Multiplier As Double) As String
        ' Rounding to 8 decimals removes floating-point noise in the multiplier before it scales
        ' the value.
        Multiplier = Math.Round(Multiplier, 8)   '(do sai số máy tính)
        Dim Result As String
        If IsNumeric(Txt) Then
            Dim RESULT_int As Integer = Fix(Val(Txt) * Multiplier)
            Dim RESULT_Single As String = (Val(Txt) * Multiplier).ToString("F6")
            ' With a multiplier above 1 the result is truncated toward zero: "2.5" × 10 gives
            ' "25", and 0.05 × 10 gives "0".
            If RESULT_int = 0 And Multiplier > 1 Then
                Result = 0.ToString
            ElseIf Multiplier <= 1 Then
                If RESULT_Single.Contains(".000000") Then
                    Result = Fix(RESULT_Single)
                Else
                    ' Parsing the six-decimal text and printing it again drops trailing zeros: 2.5
                    ' × 0.1 gives "0.250000", which becomes "0.25".
                    Result = Double.Parse(RESULT_Single).ToString
                End If
            Else
                Result = RESULT_int.ToString
            End If
        ElseIf Txt.ToUpper.Trim.Substring(0, 2) = "IR" Or Txt.ToUpper.Trim.Substring(0, 2) = "FR" Then
            If Txt.Length = 2 Then
                Result = "0"
            Else
                ' The index is read from the untrimmed text after its first two characters; a
                ' suffix that is not a number makes Convert.ToInt16 throw.
                Dim index As Int16 = Convert.ToInt16(Txt.Substring(2))
                If index < 1 Or index > SCRIPTNUM Then
                    Result = "0"
                Else
                    ' A valid register reference such as "IR3" is returned unchanged, not scaled.
                    Result = Txt
                End If
            End If
        Else
            Result = "0"
        End If
        Return Result
    End Function
    Private Function ValueRegConvert_ForCurrentRamp(ByVal Txt As String, ByVal Multiplier As Double) As String
        Dim Result As String
        If IsNumeric(Txt) Then
            ' Unlike ValueRegConvert, the product is neither truncated nor rounded, and any result
            ' that is zero or negative becomes "0".
            Dim RESULT_int As Double = Val(Txt) * Multiplier
            Dim RESULT_Single As String = (Val(Txt) * Multiplier).ToString("F6")
            If RESULT_int > 0 Then
                Result = RESULT_int.ToString
            Else
                Result = 0.ToString
            End If
        ElseIf Txt.ToUpper.Trim.Substring(0, 2) = "IR" Or Txt.ToUpper.Trim.Substring(0, 2) = "FR" Then
            If Txt.Length = 2 Then
                Result = "0"
            Else
                Dim index As Int16 = Convert.ToInt16(Txt.Substring(2))
                If index < 1 Or index > SCRIPTNUM Then
                    Result = "0"
                Else
                    Result = Txt
                End If
            End If
        Else
            Result = "0"
        End If
        Return Result
    End Function
End Class
