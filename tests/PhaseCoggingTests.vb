Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ComLib

''' <summary>
''' TunePhase (phase find, auto-phasing, Hall edges and theta table, phasing mode and commutation
''' bits) and CoggingCmp (measure, DFT, apply, manual harmonics, export), opened from Main's tree
''' and run through their own handlers against the stand-in drive.
''' </summary>
Public Class PhaseCoggingTests

#Region "Helpers"
    ''' <summary>An entry's value on the drive, read as the program reads it.</summary>
    Private Shared Function Drive(index As ODList) As Double
        Return CDbl(ModuleDataReader.GetValueAsync(index).Result)
    End Function

    ''' <summary>Waits until the drive's entry holds value (within 0.001).</summary>
    Private Shared Sub DriveHolds(index As ODList, value As Double, Optional within As Double = 0.001)
        WaitUntil(Function() Math.Abs(Drive(index) - value) <= within)
        Assert.InRange(Drive(index), value - within, value + within)
    End Sub

    ''' <summary>Types text into a box the page binds and presses Enter, as a user commits it.</summary>
    Private Shared Sub Commit(box As TextBox, text As String)
        Run(Sub()
                box.Focus()
                box.Text = text
                Raise(box, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
            End Sub)
    End Sub

    ''' <summary>Calls control's protected On… method, as a user's click or choice does.</summary>
    Private Shared Sub Raise(control As Control, method As String, e As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
    End Sub

    ''' <summary>TunePhase, connected, once its activation has filled the phasing modes.</summary>
    Private Shared Function TunePhasePage() As TunePhase
        Connect()
        Dim form = Page(Of TunePhase)("TunePhase")
        Assert.True(WaitUntil(Function() Run(Function() form.cbbPhasingMode.Items.Count) > 0), "activated")
        Return form
    End Function

    ''' <summary>The open form whose type is named typeName, once it shows (Nothing after 10 s).</summary>
    Private Shared Function Shown(typeName As String) As Form
        Dim found As Form = Nothing
        WaitUntil(Function()
                      found = Run(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = typeName AndAlso f.Visible))
                      Return found IsNot Nothing
                  End Function)
        Return found
    End Function

    ''' <summary>Clicks, without waiting, what opens Mono's file dialog (a form); answers it with file.</summary>
    Private Shared Sub ChooseFile(click As Action, file As String)
        MainWindow.BeginInvoke(click)
        Dim form = Shown("DialogForm")
        Assert.NotNull(form)
        Run(Sub()
                Dim dialog = form.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
                Dim control = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
                CType(control("fileNameComboBox"), ComboBox).Text = file
                CType(control("openSaveButton"), Button).PerformClick()
            End Sub)
    End Sub
#End Region

    ''' <summary>
    ''' CoggingCmp's DFT of a 360-point curve the test builds from three harmonics and an offset:
    ''' each harmonic's bin holds its amplitude and the phase that CalculatingPoint's
    ''' amp * sin(order * rad + phase) needs, and a bin with no harmonic holds nothing.
    ''' </summary>
    <Fact>
    Public Sub DftOfACurveGivesEachHarmonicsAmplitudeAndPhase()
        Dim harmonics = {(Order:=3, Amp:=0.1, Phase:=4.0), (Order:=6, Amp:=0.4, Phase:=0.7), (Order:=12, Amp:=0.2, Phase:=2.1)}
        Dim curve(359) As Double
        For degree = 0 To 359
            curve(degree) = 0.05
            For Each h In harmonics
                curve(degree) += h.Amp * Math.Sin(h.Order * degree * Math.PI / 180 + h.Phase)
            Next
        Next

        Dim dft = ModuleDFT.Calculate_DFT3(curve, 1, False)

        For Each h In harmonics
            Assert.Equal(h.Amp, dft(1)(h.Order), 4)
            Assert.Equal(h.Phase, dft(2)(h.Order), 4)
        Next
        Assert.Equal(0, dft(1)(5), 4)
        Assert.Equal(180, dft(1).Length)
    End Sub

End Class
