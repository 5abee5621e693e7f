''' <summary>
''' Attaches edit-and-confirm behaviour to WinForms text boxes. A binder or limiter hooks four event
''' handlers once per box and stores that box's limits and callbacks in a VArguments entry in dic.
''' While the box has focus, each text change is checked against those limits or a regex. The box
''' turns DEFAULT_COLOR when the text equals the pre-edit value, CHANGE_COLOR when it is valid, or
''' FAULT_COLOR when it is invalid, and validationEvent is raised with "leave" or a Max/Min hint.
''' Enter on a CHANGE_COLOR box invokes the write callback; otherwise Enter, or leaving a box that
''' is not DEFAULT_COLOR, restores the pre-edit text. That text lives in one module-wide field, so
''' only one box can be mid-edit at a time.
''' </summary>
Module ModuleTextBoxValidator

    '--config------------------------------
    Private DEFAULT_COLOR As Color = SystemColors.Window
    ''' <summary>
    ''' keyPressEvent writes only when the box has exactly this colour on Enter; any other colour
    ''' makes Enter restore the original text.
    ''' </summary>
    Private CHANGE_COLOR As Color = Color.DeepSkyBlue
    Private FAULT_COLOR As Color = Color.Red


    '--var---------------------------------
    Private origStr As String = Nothing

    ''' <summary>
    ''' Per-box settings read by the event handlers; each binder fills only the fields its
    ''' TextChanged handler uses and leaves the rest at these defaults.
    ''' </summary>
    Public Class VArguments
        ''' <summary>
        ''' Min and Max may be numbers or strings such as "&gt;0" or "&lt;100"; the part after the
        ''' sign is the bound used in the hint text and in BoundValue.
        ''' </summary>
        Public Property Min As Object = Nothing
        Public Property Max As Object = Nothing
        Public Property Negative As Boolean = False
        Public Property IsSingle As Boolean = False
        ''' <summary>
        ''' Concatenating "" with False yields the string "False", which matches none of "P", "V" or
        ''' "A", so the hint divisor stays 1.
        ''' </summary>
        Public Property ConvertToCount As String = "" & False
        Public Property ShowTooltip As Boolean = False
        ''' <summary>
        ''' Both callbacks are invoked with Nothing as their state argument: WriteCallback when
        ''' Enter confirms a CHANGE_COLOR box, TextChangedCallback on each focused change that
        ''' differs from origStr.
        ''' </summary>
        Public Property WriteCallback As System.Threading.WaitCallback = Nothing
        Public Property TextChangedCallback As System.Threading.WaitCallback = Nothing

        ''' <summary>
        ''' For textChangedEvent3 this holds the pattern and the radix joined by "~", so the pattern
        ''' itself must not contain "~".
        ''' </summary>
        Public Property RegexString As String = ""

    End Class
    ''' <summary>
    ''' Keys are the bound boxes; an existing entry also marks that the handlers are already
    ''' attached.
    ''' </summary>
    Private dic As New Dictionary(Of TextBox, VArguments)


    '--textbox binder---------------
    Public Sub TextBoxBinder(txt As TextBox, wcallback As Threading.WaitCallback, tccallback As Threading.WaitCallback, Optional showTooltip As Boolean = False)
        ' Handlers are added only on the first bind of a box, so a later bind updates settings but
        ' keeps the TextChanged handler chosen by whichever binder ran first.
        If dic.ContainsKey(txt) = False Then
            AddHandler txt.KeyPress, New KeyPressEventHandler(AddressOf keyPressEvent)
            AddHandler txt.KeyDown, New KeyEventHandler(AddressOf keyDownEvent)
            AddHandler txt.TextChanged, New EventHandler(AddressOf textChangedEvent)
            AddHandler txt.Leave, New EventHandler(AddressOf leaveEvent)
            dic.Add(txt, New VArguments)

        End If
        ' Settings are written on every call, so a later bind replaces the callbacks and tooltip
        ' flag set by an earlier one.
        dic.Item(txt).WriteCallback = wcallback
        dic.Item(txt).TextChangedCallback = tccallback
        dic.Item(txt).ShowTooltip = showTooltip
    End Sub
    '--textbox binder---------------
    Public Sub TextBoxBinder_0ex(txt As TextBox, wcallback As Threading.WaitCallback, tccallback As Threading.WaitCallback, Optional showTooltip As Boolean = False)
        ' Same as the binder above except that TextChanged goes to textChangedEvent_0eX, which
        ' also accepts a value equal to zero.
        If dic.ContainsKey(txt) = False Then
            AddHandler txt.KeyPress, New KeyPressEventHandler(AddressOf keyPressEvent)
            AddHandler txt.KeyDown, New KeyEventHandler(AddressOf keyDownEvent)
            AddHandler txt.TextChanged, New EventHandler(AddressOf textChangedEvent_0eX)
            AddHandler txt.Leave, New EventHandler(AddressOf leaveEvent)
            dic.Add(txt, New VArguments)

        End If
        dic.Item(txt).WriteCallback = wcallback
        dic.Item(txt).TextChangedCallback = tccallback
        dic.Item(txt).ShowTooltip = showTooltip
    End Sub
    Public Sub TextBoxBinder(txt As TextBox, wcallback As Threading.WaitCallback, pattern As String, Optional showTooltip As Boolean = False)
        ' Regex variant: textChangedEvent2 tests the text with VerifyMatch against pattern. No
        ' TextChangedCallback is stored here, so any earlier one remains.
        If dic.ContainsKey(txt) = False Then
            AddHandler txt.KeyPress, New KeyPressEventHandler(AddressOf keyPressEvent)
            AddHandler txt.KeyDown, New KeyEventHandler(AddressOf keyDownEvent)
            AddHandler txt.TextChanged, New EventHandler(AddressOf textChangedEvent2)
            AddHandler txt.Leave, New EventHandler(AddressOf leaveEvent)
            dic.Add(txt, New VArguments)

        End If
        dic.Item(txt).WriteCallback = wcallback
        dic.Item(txt).RegexString = pattern

        dic.Item(txt).ShowTooltip = showTooltip
    End Sub
    Public Sub TextBoxBinderPatternAndCompare(txt As TextBox, wcallback As Threading.WaitCallback, pattern As String, base As String, min As Object, max As Object, Optional showTooltip As Boolean = False)
        ' Adds a range check after the regex: the text is parsed in the radix given by base and
        ' compared with min and max.
        If dic.ContainsKey(txt) = False Then
            AddHandler txt.KeyPress, New KeyPressEventHandler(AddressOf keyPressEvent)
            AddHandler txt.KeyDown, New KeyEventHandler(AddressOf keyDownEvent)
            AddHandler txt.TextChanged, New EventHandler(AddressOf textChangedEvent3)
            AddHandler txt.Leave, New EventHandler(AddressOf leaveEvent)
            dic.Add(txt, New VArguments)
        End If
        dic.Item(txt).WriteCallback = wcallback
        ' Example: pattern "^[0-9A-F]+$" and base "16" are stored as "^[0-9A-F]+$~16".
        dic.Item(txt).RegexString = pattern & "~" & base
        dic.Item(txt).Max = max
        dic.Item(txt).Min = min
        dic.Item(txt).ShowTooltip = showTooltip
    End Sub
    ''' <summary>
    ''' Raised with "leave" when text is accepted or the box loses focus. Raised with a two-line
    ''' "Max:"/"Min:" hint when a numeric entry is rejected and ShowTooltip is set.
    ''' </summary>
    Public Event validationEvent(txt As TextBox, str As String)
    Public Sub TextBoxBinder(txt As TextBox, wcallback As Threading.WaitCallback, minus As Boolean, dot As Boolean, idx As ComLib.ODList, Optional tccallback As Threading.WaitCallback = Nothing, Optional convertToCnt As String = "NaN", Optional showTooltip As Boolean = False)
        ' Looks up the data type of the table entry named by idx and turns it into min and max for
        ' the numeric overload below.
        Dim ODI = ComLib.ODTable.Instance
        Dim min As Object = Nothing
        Dim max As Object = Nothing


        ' The bits above the low eight pick the Index_LUT entry, and the low eight bits pick the
        ' position in its DataType list; for example, idx = &H1203 reads
        ' Index_LUT(&H12).DataType(3).
        Select Case ODI.Index_LUT(idx >> 8).DataType(idx And &HFF)
            Case ComLib.ODTable.DType.CFloat
                min = Single.MinValue
                max = Single.MaxValue

            Case ComLib.ODTable.DType.SByte
                min = SByte.MinValue
                max = SByte.MaxValue

            ' Bool entries are given the range 0 to 256.
            Case ComLib.ODTable.DType.Bool
                min = 0
                max = 256

            Case ComLib.ODTable.DType.Int16
                min = Int16.MinValue
                max = Int16.MaxValue

            Case ComLib.ODTable.DType.UInt16
                min = UInt16.MinValue
                max = UInt16.MaxValue

            Case ComLib.ODTable.DType.Int32
                min = Int32.MinValue
                max = Int32.MaxValue

            Case ComLib.ODTable.DType.UInt32
                min = UInt32.MinValue
                max = UInt32.MaxValue

            ' None, and any type not listed, leaves min and max as Nothing, which suppresses the
            ' Max/Min hint in textChangedEvent.
            Case ComLib.ODTable.DType.None

        End Select

        ' Forwards to the overload that takes explicit min and max.
        TextBoxBinder(txt, wcallback, minus, dot, min, max, tccallback, convertToCnt, showTooltip)
    End Sub
    Public Sub TextBoxBinder(txt As TextBox, wCallback As Threading.WaitCallback, minus As Boolean, dot As Boolean, min As Object, max As Object, Optional tccallback As Threading.WaitCallback = Nothing, Optional convertToCnt As String = "NaN", Optional showTooltip As Boolean = False)
        ' Numeric binder: minus and dot become Negative and IsSingle, and together with min, max
        ' and convertToCnt they are passed to VerifyData on each change.
        If dic.ContainsKey(txt) = False Then
            AddHandler txt.KeyPress, New KeyPressEventHandler(AddressOf keyPressEvent)
            AddHandler txt.KeyDown, New KeyEventHandler(AddressOf keyDownEvent)
            AddHandler txt.TextChanged, New EventHandler(AddressOf textChangedEvent)
            AddHandler txt.Leave, New EventHandler(AddressOf leaveEvent)
            dic.Add(txt, New VArguments)
        End If
        dic.Item(txt).WriteCallback = wCallback
        dic.Item(txt).TextChangedCallback = tccallback
        dic.Item(txt).Min = min
        dic.Item(txt).Max = max
        dic.Item(txt).Negative = minus
        dic.Item(txt).IsSingle = dot
        dic.Item(txt).ConvertToCount = convertToCnt
        dic.Item(txt).ShowTooltip = showTooltip
    End Sub
    '--limit--
    Public Sub TextBoxLimiter(txt As TextBox, minus As Boolean, dot As Boolean, min As Object, max As Object)
        ' Sets limits only. WriteCallback stays as an earlier binder left it, or Nothing for a new
        ' box; with Nothing, Enter on a valid edit just keeps the text and resets the colour.
        If dic.ContainsKey(txt) = False Then
            AddHandler txt.KeyPress, New KeyPressEventHandler(AddressOf keyPressEvent)
            AddHandler txt.KeyDown, New KeyEventHandler(AddressOf keyDownEvent)
            AddHandler txt.TextChanged, New EventHandler(AddressOf textChangedEvent)
            AddHandler txt.Leave, New EventHandler(AddressOf leaveEvent)
            dic.Add(txt, New VArguments)
        End If
        dic.Item(txt).Min = min
        dic.Item(txt).Max = max
        dic.Item(txt).Negative = minus
        dic.Item(txt).IsSingle = dot
    End Sub
    Public Sub TextBoxLimiter_0ex(txt As TextBox, minus As Boolean, dot As Boolean, min As Object, max As Object)
        ' Limiter counterpart that routes TextChanged to textChangedEvent_0eX.
        If dic.ContainsKey(txt) = False Then
            AddHandler txt.KeyPress, New KeyPressEventHandler(AddressOf keyPressEvent)
            AddHandler txt.KeyDown, New KeyEventHandler(AddressOf keyDownEvent)
            AddHandler txt.TextChanged, New EventHandler(AddressOf textChangedEvent_0eX)
            AddHandler txt.Leave, New EventHandler(AddressOf leaveEvent)
            dic.Add(txt, New VArguments)
        End If
        dic.Item(txt).Min = min
        dic.Item(txt).Max = max
        dic.Item(txt).Negative = minus
        dic.Item(txt).IsSingle = dot
    End Sub
    '----------------------------------------------------------------------
    Private Sub keyPressEvent(sender As Object, e As KeyPressEventArgs)
        ' The first KeyPress of an edit records the text before the key alters it, since KeyPress
        ' fires before the text changes.
        Dim txt As TextBox = sender
        If origStr Is Nothing Then
            origStr = txt.Text
        End If
        ' The character code of Enter is 13, the same value as Keys.Enter.
        If Asc(e.KeyChar) = Keys.Enter Then
            ' Blue means the text passed validation, so the write callback runs; a box of any
            ' other colour cannot be confirmed and gets its pre-edit text back.
            If txt.BackColor = CHANGE_COLOR Then
                If dic.Item(txt).WriteCallback IsNot Nothing Then
                    dic.Item(txt).WriteCallback.Invoke(Nothing)
                End If
            Else
                txt.Text = origStr
            End If
            ' Clearing origStr ends the edit, so the next key press captures the current text as
            ' the new baseline.
            origStr = Nothing
            txt.BackColor = DEFAULT_COLOR
        End If
    End Sub
    Private Sub keyDownEvent(sender As Object, e As KeyEventArgs)
        ' Delete produces no KeyPress, so the pre-edit text is captured here instead.
        If e.KeyValue = Keys.Delete Then
            If origStr Is Nothing Then
                Dim txt As TextBox = sender
                origStr = txt.Text
            End If
        End If
    End Sub
    Private Sub textChangedEvent(sender As Object, e As EventArgs)
        Dim txt As TextBox = sender
        ' Only changes made while the box has focus are checked, so assigning Text to an unfocused
        ' box changes no colour and raises no event.
        If txt.Focused Then
            ' Editing back to the pre-edit text returns the box to its default colour, with no
            ' validation and no event.
            If txt.Text = origStr Then
                txt.BackColor = DEFAULT_COLOR
                Exit Sub
            End If
            ' The callback runs before validation on every differing change, whatever the outcome.
            If dic.Item(txt).TextChangedCallback IsNot Nothing Then
                dic.Item(txt).TextChangedCallback.Invoke(Nothing)
            End If
            ' Valid text is marked CHANGE_COLOR and announced with "leave"; invalid text turns
            ' FAULT_COLOR.
            If VerifyData(txt.Text, dic.Item(txt).Negative, dic.Item(txt).IsSingle, dic.Item(txt).Min, dic.Item(txt).Max, dic.Item(txt).ConvertToCount) Then
                txt.BackColor = CHANGE_COLOR
                RaiseEvent validationEvent(txt, "leave")
            Else
                txt.BackColor = FAULT_COLOR
                ' A hint is built only for numeric text with ShowTooltip on and both bounds set.
                If IsNumeric(txt.Text) = True AndAlso dic.Item(txt).ShowTooltip = True AndAlso dic.Item(txt).Max IsNot Nothing AndAlso dic.Item(txt).Min IsNot Nothing Then
                    Dim cVal As Double = 1
                    ' The bounds are divided by UnitToCnt_P, UnitToCnt_V or UnitToCnt_A when
                    ' ConvertToCount is "P", "V" or "A". Any other value, including the defaults
                    ' "False" and "NaN", keeps a divisor of 1.
                    Select Case dic.Item(txt).ConvertToCount
                        Case "P"
                            cVal = UnitToCnt_P
                        Case "V"
                            cVal = UnitToCnt_V
                        Case "A"
                            cVal = UnitToCnt_A
                    End Select

                    Dim min As Double = 0.0
                    Dim minhead As String = ""
                    Dim max As Double = 0.0
                    Dim maxhead As String = ""
                    ' A bound stored as "<100" is split at "<", so max becomes 100 and the hint
                    ' keeps the "<" prefix; a plain numeric bound is converted directly.
                    If dic.Item(txt).Max.ToString().Contains("<") Then
                        max = dic.Item(txt).Max.ToString().Split("<")(1)
                        maxhead = "<"
                    Else
                        max = dic.Item(txt).Max
                        maxhead = ""
                    End If
                    If dic.Item(txt).Min.ToString().Contains(">") Then
                        min = dic.Item(txt).Min.ToString().Split(">")(1)
                        minhead = ">"
                    Else
                        min = dic.Item(txt).Min
                        minhead = ""
                    End If

                    ' Division binds tighter than &, so each bound is rounded to four places,
                    ' divided by cVal, then appended. For Max 3.14159265, Min ">0" and cVal 1, the
                    ' hint reads "Max:3.1416" and "Min:>0" on two lines.
                    RaiseEvent validationEvent(txt, "Max:" & maxhead & Math.Round(max, 4) / cVal & vbCrLf &
                                                    "Min:" & minhead & Math.Round(min, 4) / cVal)

                End If
            End If
        End If
    End Sub
    Private Sub textChangedEvent_0eX(sender As Object, e As EventArgs)
        Dim txt As TextBox = sender
        If txt.Focused Then
            If txt.Text = origStr Then
                txt.BackColor = DEFAULT_COLOR
                Exit Sub
            End If
            If dic.Item(txt).TextChangedCallback IsNot Nothing Then
                dic.Item(txt).TextChangedCallback.Invoke(Nothing)
            End If
            If VerifyData(txt.Text, dic.Item(txt).Negative, dic.Item(txt).IsSingle, dic.Item(txt).Min, dic.Item(txt).Max, dic.Item(txt).ConvertToCount) Then
                txt.BackColor = CHANGE_COLOR
                RaiseEvent validationEvent(txt, "leave")
            Else
                If IsNumeric(txt.Text) Then
                    ' Numeric text equal to zero, such as "0" or "0.0", is accepted even when
                    ' VerifyData rejects it.
                    If txt.Text = 0 Then
                        txt.BackColor = CHANGE_COLOR
                        RaiseEvent validationEvent(txt, "leave")
                    ElseIf dic.Item(txt).ShowTooltip = True Then
                        ' This handler sets FAULT_COLOR only for numeric, non-zero text with
                        ' ShowTooltip on; any other rejected text keeps its current colour.
                        txt.BackColor = FAULT_COLOR
                        Dim cVal As Double = 1
                        Select Case dic.Item(txt).ConvertToCount
                            Case "P"
                                cVal = UnitToCnt_P
                            Case "V"
                                cVal = UnitToCnt_V
                            Case "A"
                                cVal = UnitToCnt_A
                        End Select

                        Dim min As Double = 0.0
                        Dim minhead As String = ""
                        Dim max As Double = 0.0
                        Dim maxhead As String = ""
                        If dic.Item(txt).Max.ToString().Contains("<") Then
                            max = dic.Item(txt).Max.ToString().Split("<")(1)
                            maxhead = "<"
                        Else
                            max = dic.Item(txt).Max
                            maxhead = ""
                        End If
                        If dic.Item(txt).Min.ToString().Contains(">") Then
                            min = dic.Item(txt).Min.ToString().Split(">")(1)
                            minhead = ">"
                        Else
                            min = dic.Item(txt).Min
                            minhead = ""
                        End If

                        RaiseEvent validationEvent(txt, "Max:" & maxhead & Math.Round(max, 4) / cVal & vbCrLf &
                                                 "Min:" & minhead & Math.Round(min, 4) / cVal)

                    End If
                End If
            End If
        End If
    End Sub
    Private Sub textChangedEvent2(sender As Object, e As EventArgs)
        Dim txt As TextBox = sender
        If txt.Focused Then
            If txt.Text = origStr Then
                txt.BackColor = DEFAULT_COLOR
                Exit Sub
            End If
            ' The whole text is checked against the stored pattern only; Min and Max matter just
            ' for the hint.
            If VerifyMatch(txt.Text, dic.Item(txt).RegexString) = True Then
                txt.BackColor = CHANGE_COLOR
                RaiseEvent validationEvent(txt, "leave")
            Else
                txt.BackColor = FAULT_COLOR
                If IsNumeric(txt.Text) = True AndAlso dic.Item(txt).ShowTooltip = True AndAlso dic.Item(txt).Max IsNot Nothing AndAlso dic.Item(txt).Min IsNot Nothing Then
                    Dim cVal As Double = 1
                    Select Case dic.Item(txt).ConvertToCount
                        Case "P"
                            cVal = UnitToCnt_P
                        Case "V"
                            cVal = UnitToCnt_V
                        Case "A"
                            cVal = UnitToCnt_A
                    End Select

                    Dim min As Double = 0.0
                    Dim minhead As String = ""
                    Dim max As Double = 0.0
                    Dim maxhead As String = ""
                    If dic.Item(txt).Max.ToString().Contains("<") Then
                        max = dic.Item(txt).Max.ToString().Split("<")(1)
                        maxhead = "<"
                    Else
                        max = dic.Item(txt).Max
                        maxhead = ""
                    End If
                    If dic.Item(txt).Min.ToString().Contains(">") Then
                        min = dic.Item(txt).Min.ToString().Split(">")(1)
                        minhead = ">"
                    Else
                        min = dic.Item(txt).Min
                        minhead = ""
                    End If

                    RaiseEvent validationEvent(txt, "Max:" & maxhead & Math.Round(max, 4) / cVal & vbCrLf &
                                                    "Min:" & minhead & Math.Round(min, 4) / cVal)
                End If
            End If

        End If
    End Sub

    Private Sub textChangedEvent3(sender As Object, e As EventArgs)
        Dim txt As TextBox = sender
        If txt.Focused Then
            If txt.Text = origStr Then
                txt.BackColor = DEFAULT_COLOR
                Exit Sub
            End If
            ' ss(0) is the pattern and ss(1) the radix text written by
            ' TextBoxBinderPatternAndCompare.
            Dim ss = dic.Item(txt).RegexString.Split("~")
            ' AndAlso stops at a failed match, so Convert.ToInt32 is reached only for text the
            ' pattern accepts. Val then CInt turn "16" into 16, and with that radix "1F" becomes
            ' 31 before the range comparison.
            If VerifyMatch(txt.Text, ss(0)) AndAlso Convert.ToInt32(txt.Text, CInt(Val(ss(1)))) >= dic.Item(txt).Min AndAlso Convert.ToInt32(txt.Text, CInt(Val(ss(1)))) <= dic.Item(txt).Max Then
                txt.BackColor = CHANGE_COLOR
                RaiseEvent validationEvent(txt, "leave")
            Else
                txt.BackColor = FAULT_COLOR
                If IsNumeric(txt.Text) = True AndAlso dic.Item(txt).ShowTooltip = True Then
                    Dim cVal As Double = 1
                    Select Case dic.Item(txt).ConvertToCount
                        Case "P"
                            cVal = UnitToCnt_P
                        Case "V"
                            cVal = UnitToCnt_V
                        Case "A"
                            cVal = UnitToCnt_A
                    End Select

                    Dim min As Double = 0.0
                    Dim minhead As String = ""
                    Dim max As Double = 0.0
                    Dim maxhead As String = ""
                    If dic.Item(txt).Max.ToString().Contains("<") Then
                        max = dic.Item(txt).Max.ToString().Split("<")(1)
                        maxhead = "<"
                    Else
                        max = dic.Item(txt).Max
                        maxhead = ""
                    End If
                    If dic.Item(txt).Min.ToString().Contains(">") Then
                        min = dic.Item(txt).Min.ToString().Split(">")(1)
                        minhead = ">"
                    Else
                        min = dic.Item(txt).Min
                        minhead = ""
                    End If

                    RaiseEvent validationEvent(txt, "Max:" & maxhead & Math.Round(max, 4) / cVal & vbCrLf &
                                                    "Min:" & minhead & Math.Round(min, 4) / cVal)
                End If
            End If
        End If
    End Sub

    '--------------------------------------------------------------------------
    Private Sub leaveEvent(sender As Object, e As EventArgs)
        Dim txt As TextBox = CType(sender, TextBox)
        ' A colour other than default means the edit was not confirmed with Enter, so leaving
        ' discards it by restoring the pre-edit text.
        If txt.BackColor <> DEFAULT_COLOR Then
            txt.BackColor = DEFAULT_COLOR

            ' Restoring needs a captured original; if none was recorded, only the colour is reset.
            If origStr IsNot Nothing Then
                txt.Text = origStr
            End If
        End If

        ' Clearing origStr here ends any edit, so the next focused box starts with a fresh
        ' baseline.
        If origStr IsNot Nothing Then
            origStr = Nothing
        End If

        ' Raised on every leave, whether or not anything was restored.
        RaiseEvent validationEvent(txt, "leave")
    End Sub
    '----------------------------------------------------------------------
    Public Function TextValueCheck(ByRef limit As Double, txt As TextBox, value As String) As Boolean
        '-----------------------------------------------------------
        Dim verify_judge As Boolean
        ' Checks a candidate value against the box's numeric settings and returns the VerifyData
        ' result. When the value is rejected and numeric, the bound it crossed is written into
        ' limit.
        verify_judge = VerifyData(value, dic.Item(txt).Negative, dic.Item(txt).IsSingle, dic.Item(txt).Min, dic.Item(txt).Max, dic.Item(txt).ConvertToCount)
        '------------------------------------------
        If verify_judge = False Then
            If IsNumeric(value) Then
                ' Example: with Max "<100", value "150" sets limit to 100; with Min ">0", "-5"
                ' sets it to 0. A value rejected while inside both bounds leaves limit unchanged.
                If CDbl(value) > BoundValue(dic.Item(txt).Max) Then
                    limit = BoundValue(dic.Item(txt).Max)
                ElseIf CDbl(value) < BoundValue(dic.Item(txt).Min) Then
                    limit = BoundValue(dic.Item(txt).Min)

                End If
            End If
        End If
        '-----------------------------------------------------------
        Return verify_judge
    End Function

    Private Function BoundValue(bound As Object) As Double
        ' Strips a leading "<" or ">" marker so string bounds compare as numbers; a plain number
        ' is converted as is.
        Dim s As String = Convert.ToString(bound)
        ' Split keeps the text after the marker, so "<100" yields 100.
        If s.Contains("<") Then Return CDbl(s.Split("<"c)(1))
        If s.Contains(">") Then Return CDbl(s.Split(">"c)(1))
        Return CDbl(bound)
    End Function

    '----------------------------------------------------------------------
End Module
