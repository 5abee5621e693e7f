Imports System.ComponentModel
Imports System.Globalization
Imports System.Resources

''' <summary>
''' The language of the texts on screen. Languages are culture codes from Preference's list ("en",
''' "zh-TW", "zh-CN", "de-DE", "ja-JP"). Texts come from the forms' and the project's resources for
''' that culture, falling back to the neutral ones; a form without resources keeps its texts.
''' </summary>
Module ModuleLocale

    Public CurrentLanguage As String = "en"

    ''' <summary>
    ''' Makes lang the current language and applies it to frm.
    ''' </summary>
    Public Sub ChangeUILanguage(ByVal lang As String, ByVal frm As Form)
        CurrentLanguage = lang
        ApplyTexts(frm, New CultureInfo(lang))
    End Sub

    ''' <summary>
    ''' Applies the thread's UI culture to frm; Preference sets it before relocalizing the pages.
    ''' </summary>
    Public Sub ChangeUILanguage(ByVal frm As Form)
        ApplyTexts(frm, Threading.Thread.CurrentThread.CurrentUICulture)
    End Sub

    ''' <summary>
    ''' The text stored under key in the project's resources for lang, or Nothing when there is none.
    ''' </summary>
    Public Function GetLocaleText(ByVal key As String, ByVal lang As String) As String
        If Not HasTexts(My.Resources.ResourceManager) Then Return Nothing
        Return My.Resources.ResourceManager.GetString(key, New CultureInfo(lang))
    End Function

    Private Sub ApplyTexts(ByVal frm As Form, ByVal culture As CultureInfo)
        Dim res As New ComponentResourceManager(frm.GetType())
        If Not HasTexts(res) Then Exit Sub
        ApplyText(res, frm, "$this", culture)
    End Sub

    ''' <summary>
    ''' Sets the Text stored for the control under name, then does the same for its children.
    ''' </summary>
    Private Sub ApplyText(ByVal res As ComponentResourceManager, ByVal ctrl As Control, ByVal name As String, ByVal culture As CultureInfo)
        Dim txt As String = res.GetString(name & ".Text", culture)
        If txt IsNot Nothing Then ctrl.Text = txt
        For Each child As Control In ctrl.Controls
            ApplyText(res, child, child.Name, culture)
        Next
    End Sub

    ''' <summary>
    ''' False when the neutral resources are missing, as for forms laid out in code.
    ''' </summary>
    Private Function HasTexts(ByVal res As ResourceManager) As Boolean
        Return res.GetResourceSet(CultureInfo.InvariantCulture, True, False) IsNot Nothing
    End Function

End Module
