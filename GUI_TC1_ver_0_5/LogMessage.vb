Imports System.Runtime.InteropServices

Public Class LogMessage
    Implements IActivate

    ''' <summary>
    ''' Main.SelectForm calls this on every showing: under Mono, Activated does not come again for
    ''' a page brought back into view.
    ''' </summary>
    Public Sub ReActivate() Implements IActivate.ReActivate
        LogMessage_Activated(Me, Nothing)
    End Sub
    Public Sub DeActivate() Implements IActivate.DeActivate
    End Sub
    Public Sub Initialize() Implements IActivate.Initialize
    End Sub

    <DllImport("user32.dll", EntryPoint:="HideCaret", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Public Shared Function HideCaret(ByVal hWnd As Int32) As Int32
    End Function

    ''' <summary>
    ''' Reloads on each activation, so the box shows the current log whenever the window comes
    ''' forward.
    ''' </summary>
    Private Sub LogMessage_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        loadContent()
    End Sub

    Private Sub tsmiClear_Click(sender As Object, e As EventArgs) Handles tsmiClear.Click
        ClearLogger()
        loadContent()
    End Sub

    ''' <summary>
    ''' Hide the caret in Messagebox
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtMessage_GotFocus(sender As Object, e As EventArgs) Handles txtMessage.GotFocus
        HideCaret(txtMessage.Handle.ToInt32)
    End Sub

    ''' <summary>
    ''' Async Sub, so callers do not wait; the text appears once ReadLogger completes.
    ''' </summary>
    Private Async Sub loadContent()

        txtMessage.Clear()
        txtMessage.Text = Await ReadLogger()
    End Sub

End Class
