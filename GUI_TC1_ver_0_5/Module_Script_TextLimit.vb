' Validates register names, numeric values and hex values typed into text boxes and combo boxes,
' and colors the control to show whether an edit is unchanged, valid or invalid. RecordString must
' run first to store the control's original text in the shared OrigStr field. RegValCfm then
' compares the current text against that original and against the allowed formats. RestoreString
' puts the original back, and ClearString empties the slot and resets the color. Check_RegTxt is a
' separate True/False check with no coloring.
Imports System.Text.RegularExpressions

Module Module_Script_TextLimit
    ''' <summary>
    ''' Default means unchanged, change means a valid edit, and fault means an invalid entry.
    ''' </summary>
    Dim DEFAULT_COLOR As Color = Color.White, CHANGE_COLOR As Color = Color.DeepSkyBlue, FAULT_COLOR As Color = Color.Red
    ''' <summary>
    ''' A single slot shared by every control, so only one control's original text is held at a
    ''' time.
    ''' </summary>
    Dim OrigStr As String = Nothing
    ''' <summary>
    ''' Check Register Name
    ''' </summary>
    ''' <param name="txt"> textbox or combobox </param>
    ''' <param name="CanIR"> if can IR </param>
    ''' <param name="CanFR"> If can FR </param>
    ''' <param name="CanVal"> if can receive Number</param>
    Function Check_RegTxt(ByRef txt As TextBox, CanIR As Boolean, CanFR As Boolean, CanVal As Boolean) As Boolean
        Dim txt_upper As String
        txt_upper = txt.Text.ToUpper
        ' The numeric test runs first, so "12" passes whenever CanVal is set, even if CanIR or
        ' CanFR is also set.
        If CanVal AndAlso IsNumeric(txt_upper) Then
            Return True
        End If


        ' The input is upper-cased first, so "ir7" becomes "IR7" and passes; "IR0" and "IR33" fail
        ' the 1 to 32 range.
        If CanIR AndAlso txt_upper.Length >= 2 AndAlso txt_upper.Substring(0, 2) = "IR" Then

            ' A bare prefix with no number is rejected.
            If txt_upper.Length = 2 Then
                Return False
            End If

            ' A suffix that is not an Int16, such as "IRX", makes the check return False.
            Dim rA As Int16
            If Int16.TryParse(txt_upper.Substring(2), rA) AndAlso rA >= 1 AndAlso rA <= 32 Then
                Return True
            End If
        End If

        ' Same rule as the IR branch, applied to the FR prefix.
        If CanFR AndAlso txt_upper.Length >= 2 AndAlso txt_upper.Substring(0, 2) = "FR" Then
            If txt_upper.Length = 2 Then
                Return False
            End If

            Dim rA As Int16
            If Int16.TryParse(txt_upper.Substring(2), rA) AndAlso rA >= 1 AndAlso rA <= 32 Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Check Text
    ''' </summary>
    ''' <param name="sender"> 0x-text / IR-0-32 / FR-0-32 (value must be integer)</param>
    Sub RegValCfm(ByRef sender As Object, ByVal num As Boolean, ByVal IR As Boolean, ByVal FR As Boolean, ByVal Dot As Boolean, ByVal Minus As Boolean, ByVal HX As Boolean, Optional ByVal minV As Object = Nothing, Optional ByVal maxV As Object = Nothing)

        Dim CurrBox = Nothing

        If TypeOf sender Is TextBox Then
            CurrBox = CType(sender, TextBox)
        ElseIf TypeOf sender Is ComboBox Then
            CurrBox = CType(sender, ComboBox)
        End If

        ' Nothing is colored until RecordString has stored a non-empty original. A
        ' ToolStripTextBox sender leaves CurrBox as Nothing, so it exits here too.
        If IsNothing(CurrBox) Or String.IsNullOrEmpty(OrigStr) Then

            Exit Sub
        Else

            If OrigStr = CType(CurrBox, Object).text Then

                CType(CurrBox, Object).Backcolor = DEFAULT_COLOR
                Exit Sub
            End If

        End If

        Dim CurrBox_text As String = CType(CurrBox, Object).Text

        ' Builds one group of alternatives from the flags; for example, Minus, num and Dot
        ' together give "(-?\d+(\.\d+)?".
        Dim reg As String = "("
        If Minus Then
            reg &= "-?"
        End If
        If num Then
            reg &= "\d+"
        End If

        If Dot Then
            reg &= "(\.\d+)?"
        End If

        If IR Then
            reg &= "|([I]{1}[R]{1}[1-9]+[0-2]?)"
        End If

        If FR Then
            reg &= "|([F]{1}[R]{1}[1-9]+[0-2]?)"
        End If

        If HX Then
            reg &= "|([0x]{1}[A-F0-9]{3})"
        End If

        reg &= ")"

        If IR Then
            ' This match is case-sensitive. Only the upper bound and a decimal point are rejected,
            ' so "IR12" gets the change color and "IR40" or "IR1.5" gets the fault color.
            If CurrBox_text.Contains("IR") Then
                If Not CurrBox_text.Substring(2) = "" And IsNumeric(CurrBox_text.Substring(2)) Then

                    If CurrBox_text.Substring(2) > 32 OrElse CurrBox_text.Substring(2).Contains(".") Then
                        CurrBox.backcolor = FAULT_COLOR
                    Else

                        CurrBox.backColor = CHANGE_COLOR
                    End If
                Else

                    CurrBox.Backcolor = FAULT_COLOR
                End If

                ' Once the IR text is found, the later checks are skipped whatever the result.
                Exit Sub
            End If
        End If

        If FR Then
            If CurrBox_text.Contains("FR") Then
                If Not CurrBox_text.Substring(2) = "" And IsNumeric(CurrBox_text.Substring(2)) Then

                    If CurrBox_text.Substring(2) > 32 OrElse CurrBox_text.Substring(2).Contains(".") Then
                        CurrBox.backcolor = FAULT_COLOR
                    Else

                        CurrBox.backColor = CHANGE_COLOR
                    End If
                Else

                    CurrBox.Backcolor = FAULT_COLOR
                End If

                Exit Sub
            End If
        End If

        If HX Then
            If CurrBox_text.Contains("0x") And Regex.IsMatch(CurrBox.Text, reg) Then

                ' Text of just "0x" is accepted so the user can keep typing.
                If CurrBox.text.length <= 2 Then

                    CurrBox.backColor = CHANGE_COLOR
                    Exit Sub
                End If

                Try
                    ' Parses the digits after the first two characters as hex. For example,
                    ' "0x300" is 768 and passes, while "0x301" is 769 and fails. A parse failure
                    ' is caught below and shown as a fault.
                    Dim s = Convert.ToInt32(CurrBox.Text.Substring(2, CurrBox.Text.length - 2), 16)

                    If s > 768 Then
                        CurrBox.BackColor = FAULT_COLOR
                        Exit Sub
                    End If

                    CurrBox.BackColor = CHANGE_COLOR
                Catch ex As Exception
                    CurrBox.BackColor = FAULT_COLOR
                End Try
                Exit Sub
            End If
        End If

        '再作判斷看是否為單純數字

        If num Then
            If Not IsNumeric(CurrBox.text) Then
                CurrBox.BackColor = FAULT_COLOR
                Exit Sub
            End If
        Else
            ' With num off, any numeric text is rejected here. Any other text then fails the
            ' IsNumeric test below, so this path always ends in the fault color.
            If IsNumeric(CurrBox.text) Then
                CurrBox.BackColor = FAULT_COLOR
                Exit Sub
            End If
        End If

        If Regex.IsMatch(CurrBox.Text, reg) And IsNumeric(CurrBox.Text) Then

            Dim check As Object
            check = Convert.ToDouble(CurrBox.Text)

            '再作判斷看是否有超過設定數值

            If Not IsNothing(minV) AndAlso Not IsNothing(maxV) Then
                ' Explicit bounds apply only when both minV and maxV are given; otherwise the type
                ' limits below are used.
                If check < minV OrElse check > maxV Then
                    CurrBox.BackColor = FAULT_COLOR
                    Exit Sub
                End If
            Else
                If Dot Then
                    If check < Single.MinValue OrElse check > Single.MaxValue Then
                        CurrBox.BackColor = FAULT_COLOR
                        Exit Sub
                    End If
                Else
                    ' Without Dot, a value must fit an Integer and contain no decimal point, so
                    ' "3.5" is a fault.
                    If check < Integer.MinValue OrElse check > Integer.MaxValue Then
                        CurrBox.BackColor = FAULT_COLOR
                        Exit Sub
                    Else
                        If CurrBox.Text.Contains(".") Then
                            CurrBox.BackColor = FAULT_COLOR
                            Exit Sub
                        End If
                    End If
                End If
            End If

            CurrBox.BackColor = CHANGE_COLOR
        Else
            CurrBox.BackColor = FAULT_COLOR
        End If
    End Sub
    ''' <summary>
    ''' Records only when the slot is empty, so repeated calls keep the first value until
    ''' ClearString runs. An empty original leaves the slot empty.
    ''' </summary>
    Sub RecordString(ByVal sender As Object)
        If String.IsNullOrEmpty(OrigStr) Then
            If TypeOf sender Is TextBox Then
                OrigStr = CType(sender, TextBox).Text
            ElseIf TypeOf sender Is ToolStripTextBox Then
                OrigStr = CType(sender, ToolStripTextBox).Text
            ElseIf TypeOf sender Is ComboBox Then
                OrigStr = CType(sender, ComboBox).Text
            End If
        End If
    End Sub
    ''' <summary>
    ''' The original is written back only if one was recorded; the slot is cleared and the color
    ''' reset either way.
    ''' </summary>
    Sub RestoreString(ByVal sender As Object)
        If Not String.IsNullOrEmpty(OrigStr) Then
            sender.Text = OrigStr
        End If
        ClearString(sender)
    End Sub
    Sub ClearString(ByVal sender As Object)
        OrigStr = Nothing
        sender.BackColor = DEFAULT_COLOR
    End Sub
End Module
