' Shows, edits and saves the naming settings for parts and assemblies: prefix, suffix, counter and
' digit count, all stored in My.Settings. It can also switch its captions between Turkish and
' English. On load the eight text boxes are locked and filled from settings. Change unlocks them,
' Save trims the text, writes it back, persists it and relocks the boxes, Cancel only relocks
' them, and Refresh reloads the stored values. The chosen language is itself a setting, so the
' Loaded handler replays the matching language handler to restore the captions. A counter or digit
' box is cleared whenever its text stops being numeric.
Imports System.Windows

Public Class Sollalio
    ''' <summary>
    ''' Lets a host hand over the application object after construction, which matters when the
    ''' parameterless constructor was used.
    ''' </summary>
    Friend Sub getSwApp(ByRef swAppIn As SolidWorks.Interop.sldworks.SldWorks)
        swApp = swAppIn
    End Sub

    ''' <summary>
    ''' Holds the application object given by the second constructor or by getSwApp; it stays
    ''' Nothing until one of them runs.
    ''' </summary>
    Private swApp As SolidWorks.Interop.sldworks.SldWorks

    Public Sub New()

        InitializeComponent()

    End Sub
    Public Sub New(ByRef swAppIn As SolidWorks.Interop.sldworks.SldWorks)

        InitializeComponent()

        swApp = swAppIn
    End Sub

    ''' <summary>
    ''' Discards unsaved edits by reloading the stored values. The enabled state is not changed, so
    ''' boxes unlocked by Change stay editable.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnRefresh.Click

        txtPrefixPart.Text = My.Settings.PartPrefix
        txtPrefixAssembly.Text = My.Settings.AsmPrefix
        txtSuffixPart.Text = My.Settings.PartSuffix
        txtSuffixAssembly.Text = My.Settings.AsmSuffix
        txtPartCounter.Text = My.Settings.PartCounter
        txtAssemblyCounter.Text = My.Settings.AsmCounter
        txtPartDigits.Text = My.Settings.partDigit
        txtAssemblyDigits.Text = My.Settings.asmDigit

    End Sub

    ''' <summary>
    ''' Unlocks all eight boxes; nothing is written to settings until Save is pressed.
    ''' </summary>
    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnChange.Click
        txtPrefixPart.IsEnabled = True
        txtPrefixAssembly.IsEnabled = True
        txtSuffixPart.IsEnabled = True
        txtSuffixAssembly.IsEnabled = True
        txtPartCounter.IsEnabled = True
        txtPartDigits.IsEnabled = True
        txtAssemblyCounter.IsEnabled = True
        txtAssemblyDigits.IsEnabled = True
    End Sub

    ''' <summary>
    ''' Relocks the boxes but keeps whatever was typed in them. The settings themselves are
    ''' untouched, and Refresh brings back the stored values.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnCancel.Click
        txtPrefixPart.IsEnabled = False
        txtPrefixAssembly.IsEnabled = False
        txtSuffixPart.IsEnabled = False
        txtSuffixAssembly.IsEnabled = False
        txtPartCounter.IsEnabled = False
        txtPartDigits.IsEnabled = False
        txtAssemblyCounter.IsEnabled = False
        txtAssemblyDigits.IsEnabled = False
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnSave.Click
        If txtPartCounter.Text.Trim = "" Or txtAssemblyCounter.Text.Trim = "" Or txtPartDigits.Text.Trim = "" Or txtAssemblyDigits.Text.Trim = "" Then

        End If

        ' Each value is trimmed before it is stored, so "  PRT " is kept as "PRT". The Save call
        ' at the end makes the values last into later sessions, not just this run.
        My.Settings.PartPrefix = txtPrefixPart.Text.Trim
        My.Settings.AsmPrefix = txtPrefixAssembly.Text.Trim
        My.Settings.PartSuffix = txtSuffixPart.Text.Trim
        My.Settings.AsmSuffix = txtSuffixAssembly.Text.Trim
        My.Settings.PartCounter = txtPartCounter.Text.Trim
        My.Settings.AsmCounter = txtAssemblyCounter.Text.Trim
        My.Settings.partDigit = txtPartDigits.Text.Trim
        My.Settings.asmDigit = txtAssemblyDigits.Text.Trim
        My.Settings.Save()

        ' Returns the panel to the same read-only state it has after loading.
        txtPrefixPart.IsEnabled = False
        txtPrefixAssembly.IsEnabled = False
        txtSuffixPart.IsEnabled = False
        txtSuffixAssembly.IsEnabled = False
        txtPartCounter.IsEnabled = False
        txtPartDigits.IsEnabled = False
        txtAssemblyCounter.IsEnabled = False
        txtAssemblyDigits.IsEnabled = False

    End Sub

    Private Sub UserControl_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
        ' Boxes start locked so the stored values can't be edited until Change is pressed.
        txtPrefixPart.IsEnabled = False
        txtPrefixAssembly.IsEnabled = False
        txtSuffixPart.IsEnabled = False
        txtSuffixAssembly.IsEnabled = False
        txtPartCounter.IsEnabled = False
        txtPartDigits.IsEnabled = False
        txtAssemblyCounter.IsEnabled = False
        txtAssemblyDigits.IsEnabled = False

        txtPrefixPart.Text = My.Settings.PartPrefix
        txtPrefixAssembly.Text = My.Settings.AsmPrefix
        txtSuffixPart.Text = My.Settings.PartSuffix
        txtSuffixAssembly.Text = My.Settings.AsmSuffix
        txtPartCounter.Text = My.Settings.PartCounter
        txtAssemblyCounter.Text = My.Settings.AsmCounter
        txtPartDigits.Text = My.Settings.partDigit
        txtAssemblyDigits.Text = My.Settings.asmDigit

        ' Lang 1 restores the Turkish captions, and any other value, including 2 or an unknown
        ' one, falls to English. Both handlers ignore sender and e, so Nothing can be passed to
        ' them. Each handler also writes Lang back and saves it, so an unknown value is stored as
        ' 2 after the first load.
        If My.Settings.Lang = 1 Then
            btn_TR_Click(Nothing, Nothing)
        ElseIf My.Settings.Lang = 2 Then
            btn_EN_Click(Nothing, Nothing)
        Else
            btn_EN_Click(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' IsNumeric decides what is kept. Typing "12a" after "12" empties the whole box rather than
    ''' dropping the last character, while forms IsNumeric accepts, such as "1.5" or "-3", stay.
    ''' </summary>
    Private Sub txtPartCounter_TextChanged(ByVal sender As System.Object, ByVal e As System.Windows.Controls.TextChangedEventArgs) Handles txtPartCounter.TextChanged
        If Not IsNumeric(txtPartCounter.Text) Then
            txtPartCounter.Text = ""
        End If
    End Sub

    Private Sub txtAssemblyCounter_TextChanged(ByVal sender As System.Object, ByVal e As System.Windows.Controls.TextChangedEventArgs) Handles txtAssemblyCounter.TextChanged
        If Not IsNumeric(txtAssemblyCounter.Text) Then
            txtAssemblyCounter.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The digit boxes follow the same rule as the counters, so any non-numeric entry clears the
    ''' box completely.
    ''' </summary>
    Private Sub txtPartDigits_TextChanged(ByVal sender As System.Object, ByVal e As System.Windows.Controls.TextChangedEventArgs) Handles txtPartDigits.TextChanged
        If Not IsNumeric(txtPartDigits.Text) Then
            txtPartDigits.Text = ""
        End If
    End Sub


    Private Sub txtAssemblyDigits_TextChanged(sender As System.Object, e As System.Windows.Controls.TextChangedEventArgs) Handles txtAssemblyDigits.TextChanged
        If Not IsNumeric(txtAssemblyDigits.Text) Then
            txtAssemblyDigits.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The choice is stored and saved before the captions change, so the next load comes back in
    ''' Turkish.
    ''' </summary>
    Private Sub btn_TR_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btn_TR.Click
        My.Settings.Lang = 1
        My.Settings.Save()
        lblPrefixPart.Content = "Parça"
        lblPrefixAssembly.Content = "Montaj"
        lblSuffixPart.Content = "Parça"
        lblSuffixAssembly.Content = "Montaj"
        lblPartCounter.Content = "Sayaç"
        lblPartDigits.Content = "Basamak"
        lblAssemblyCounter.Content = "Sayaç"
        lblAssemblyDigits.Content = "Basamak"

        grpPrefix.Header = "Ön Ek"
        grpSuffix.Header = "Son Ek"
        grpPartCounter.Header = "Parça Sayaç"
        grpAssemblyCounter.Header = "Montaj Sayaç"

        btnRefresh.Content = "Yenile"
        btnChange.Content = "Değiştir"
        btnSave.Content = "Kaydet"
        btnCancel.Content = "İptal"

        grpProcess.Header = "İşlem"
        grpAboutUs.Header = "Hakkımızda"
        grpFollowUs.Header = "Bizi Takip Edin"
    End Sub

    ''' <summary>
    ''' English counterpart of btn_TR_Click, and also the fallback the Loaded handler uses for any
    ''' Lang value other than 1.
    ''' </summary>
    Private Sub btn_EN_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btn_EN.Click
        My.Settings.Lang = 2
        My.Settings.Save()
        lblPrefixPart.Content = "Part"
        lblPrefixAssembly.Content = "Assembly"
        lblSuffixPart.Content = "Part"
        lblSuffixAssembly.Content = "Assembly"
        lblPartCounter.Content = "Counter"
        lblPartDigits.Content = "Digit"
        lblAssemblyCounter.Content = "Counter"
        lblAssemblyDigits.Content = "Digit"

        grpPrefix.Header = "Prefix"
        grpSuffix.Header = "Suffix"
        grpPartCounter.Header = "Part Counter"
        grpAssemblyCounter.Header = "Assembly Counter"

        btnRefresh.Content = "Refresh"
        btnChange.Content = "Change"
        btnSave.Content = "Save"
        btnCancel.Content = "Cancel"

        grpProcess.Header = "Process"
        grpAboutUs.Header = "About Us"
        grpFollowUs.Header = "Follow us"

    End Sub

    ''' <summary>
    ''' Each link button passes a fixed address to Process.Start and does nothing further with the
    ''' process it returns.
    ''' </summary>
    Private Sub btnFacebook_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnFacebook.Click
        Dim facebookUrl = "https://social.example/groups/partnumbers/"
        System.Diagnostics.Process.Start(facebookUrl)
    End Sub

    Private Sub btnYoutube_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnYoutube.Click
        Dim youtubeUrl = "https://video.example/channel/partnumbers"
        System.Diagnostics.Process.Start(youtubeUrl)
    End Sub

    Private Sub btnLinkedin_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnLinkedin.Click
        Dim linkedinUrl = "https://network.example/groups/partnumbers"
        System.Diagnostics.Process.Start(linkedinUrl)
    End Sub

    Private Sub btnWebsite_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnWebsite.Click
        ' The site page follows the saved language: 1 opens the Turkish page, 2 the English one,
        ' and any other value opens nothing. Because the Loaded handler always leaves Lang at 1 or
        ' 2, one of the two pages opens after load.
        If My.Settings.Lang = 1 Then
            Dim websiteUrl = "http://www.developer.example/tr/"
            System.Diagnostics.Process.Start(websiteUrl)
        ElseIf My.Settings.Lang = 2 Then
            Dim websiteUrl = "http://www.developer.example/en/"
            System.Diagnostics.Process.Start(websiteUrl)
        End If
    End Sub

End Class
