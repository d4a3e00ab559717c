''' <summary>
''' Colours of the UI themes named in the preferences: "light", "dark" and "auto", which follows the
''' system window colour. Any other name is light. LoadTheme hands the theme name to the controls
''' that keep one and, for the dark theme, recolours the form and its controls.
''' </summary>
Public Module FunctionsTheme

    ''' <summary>
    ''' Stato di una riga o di un elemento, colorato da GetStatusColor
    ''' </summary>
    Public Enum ThemeStatus
        ''' <summary>
        ''' Neutral comes first, so it is the value of a ThemeStatus that was never set.
        ''' GetStatusColor has no case of its own for it and reaches it through Case Else, which
        ''' gives the plain window or dark control background.
        ''' </summary>
        Neutral
        Info
        Warn
        Cancel
        [Error]
    End Enum

    ''' <summary>
    ''' The form, the grids, the input controls and the tab colours share these three colours.
    ''' Changing one of them here changes every dark surface that uses it.
    ''' </summary>
    Private ReadOnly mDarkBackColor As Color = Color.FromArgb(45, 45, 48)
    Private ReadOnly mDarkControlColor As Color = Color.FromArgb(62, 62, 66)
    Private ReadOnly mDarkForeColor As Color = Color.Gainsboro

    ''' <summary>
    ''' "auto" is dark when the system window background is dark.
    ''' </summary>
    Private Function IsDarkTheme(theme As String) As Boolean
        ' LCase makes the match case-insensitive, so "Dark" and "DARK" also select the dark theme.
        Select Case LCase(theme)
            Case "dark" : Return True
            ' GetBrightness ranges from 0 to 1, so "auto" is dark only when the system window
            ' colour is below half brightness. It is read again on each call rather than stored.
            Case "auto" : Return SystemColors.Window.GetBrightness() < 0.5
            Case Else : Return False
        End Select
    End Function

    <System.ComponentModel.Description("Applica il tema alla form e ai suoi controlli")>
    Public Sub LoadTheme(frm As Form, theme As String)
        ' The theme is resolved once, so the form and all its nested controls follow the same
        ' answer, even for "auto".
        Dim lDark As Boolean = IsDarkTheme(theme)
        If lDark Then
            frm.BackColor = mDarkBackColor
            frm.ForeColor = mDarkForeColor
        End If
        LoadThemeControls(frm, theme, lDark)
    End Sub

    ''' <summary>
    ''' Walks every nested control. With the light theme only the theme names and the tab colours
    ''' are set, so the colours chosen in the designer stay.
    ''' </summary>
    Private Sub LoadThemeControls(parent As Control, theme As String, dark As Boolean)
        For Each ctl As Control In parent.Controls
            ' Select Case True runs only the first Case whose test is True. Controls of any other
            ' type skip this block and are handled only by the dark block below.
            Select Case True
                Case TypeOf ctl Is ToolStripPlus
                    DirectCast(ctl, ToolStripPlus).Theme = theme
                Case TypeOf ctl Is DataGridViewPlus
                    DirectCast(ctl, DataGridViewPlus).Theme = theme
                Case TypeOf ctl Is DateTimePickerPlus
                    DirectCast(ctl, DateTimePickerPlus).Theme = theme
                Case TypeOf ctl Is PictureBoxPlus
                    DirectCast(ctl, PictureBoxPlus).Theme = theme
                Case TypeOf ctl Is TabControlPlus
                    Dim lTab = DirectCast(ctl, TabControlPlus)
                    ' Tabs get explicit colours in both themes, so going from dark back to light
                    ' puts the tab colours back to the system colours.
                    lTab.TabBackColor = If(dark, mDarkBackColor, SystemColors.Control)
                    lTab.TabForeColor = If(dark, mDarkForeColor, SystemColors.ControlText)
                    lTab.TabSelectedBackColor = If(dark, mDarkControlColor, SystemColors.Window)
                    lTab.TabHotBackColor = If(dark, Color.FromArgb(80, 80, 84), SystemColors.ControlLight)
                    lTab.TabPageBorderColor = If(dark, Color.Gray, SystemColors.ControlDark)
            End Select

            If dark Then
                Select Case True
                    ' Grids are tested first. Setting EnableHeadersVisualStyles to False is what
                    ' lets the header cell styles below take effect instead of the visual style.
                    Case TypeOf ctl Is DataGridView
                        Dim lGrid = DirectCast(ctl, DataGridView)
                        lGrid.EnableHeadersVisualStyles = False
                        lGrid.BackgroundColor = mDarkBackColor
                        lGrid.GridColor = Color.Gray
                        lGrid.DefaultCellStyle.BackColor = mDarkControlColor
                        lGrid.DefaultCellStyle.ForeColor = mDarkForeColor
                        lGrid.ColumnHeadersDefaultCellStyle.BackColor = mDarkBackColor
                        lGrid.ColumnHeadersDefaultCellStyle.ForeColor = mDarkForeColor
                        lGrid.RowHeadersDefaultCellStyle.BackColor = mDarkBackColor
                        lGrid.RowHeadersDefaultCellStyle.ForeColor = mDarkForeColor
                        ' The grid's read-only column colour would otherwise keep its light value
                        ' on the dark background.
                        If TypeOf ctl Is DataGridViewPlus Then DirectCast(ctl, DataGridViewPlus).ColumnReadOnlyColor = mDarkBackColor
                    Case TypeOf ctl Is TextBoxBase, TypeOf ctl Is ListControl, TypeOf ctl Is ListView, TypeOf ctl Is TreeView, TypeOf ctl Is UpDownBase
                        ctl.BackColor = mDarkControlColor
                        ctl.ForeColor = mDarkForeColor
                    ' CheckBox and RadioButton derive from ButtonBase but are excluded here. They
                    ' fall through to the next case, where they get the surface colours like
                    ' labels.
                    Case TypeOf ctl Is ButtonBase AndAlso Not TypeOf ctl Is CheckBox AndAlso Not TypeOf ctl Is RadioButton
                        DirectCast(ctl, ButtonBase).FlatStyle = FlatStyle.Flat
                        ctl.BackColor = mDarkControlColor
                        ctl.ForeColor = mDarkForeColor
                    Case TypeOf ctl Is ToolStrip, TypeOf ctl Is TabPage, TypeOf ctl Is GroupBox, TypeOf ctl Is Label, TypeOf ctl Is ButtonBase, TypeOf ctl Is Panel
                        ' While UseVisualStyleBackColor is True, a tab page paints its visual
                        ' style background and ignores BackColor.
                        If TypeOf ctl Is TabPage Then DirectCast(ctl, TabPage).UseVisualStyleBackColor = False
                        ctl.BackColor = mDarkBackColor
                        ctl.ForeColor = mDarkForeColor
                End Select
            End If

            ' Recursion comes after the control's own colours, so the walk is depth-first.
            ' Children inside panels, group boxes and tab pages are reached this way.
            If ctl.HasChildren Then LoadThemeControls(ctl, theme, dark)
        Next
    End Sub

    <System.ComponentModel.Description("Colore dei testi di avviso")>
    Public Function GetAlertColor(theme As String) As Color
        ' The alert, positive and negative colours switch to lighter shades on the dark theme, so
        ' the text stays visible on the dark backgrounds.
        Return If(IsDarkTheme(theme), Color.Tomato, Color.Red)
    End Function

    <System.ComponentModel.Description("Colore di uno stato attivo")>
    Public Function GetPositiveColor(theme As String) As Color
        Return If(IsDarkTheme(theme), Color.LightGreen, Color.Green)
    End Function

    <System.ComponentModel.Description("Colore di uno stato non attivo")>
    Public Function GetNegativeColor(theme As String) As Color
        Return If(IsDarkTheme(theme), Color.LightCoral, Color.Firebrick)
    End Function

    <System.ComponentModel.Description("Colore di sfondo di uno stato")>
    Public Function GetStatusColor(theme As String, status As ThemeStatus) As Color
        Dim lDark As Boolean = IsDarkTheme(theme)
        Select Case status
            Case ThemeStatus.Info : Return If(lDark, Color.SteelBlue, Color.LightSkyBlue)
            Case ThemeStatus.Warn : Return If(lDark, Color.DarkGoldenrod, Color.Khaki)
            Case ThemeStatus.Cancel : Return If(lDark, Color.DimGray, Color.LightGray)
            Case ThemeStatus.Error : Return If(lDark, Color.Firebrick, Color.LightCoral)
            ' Besides Neutral, any integer cast to ThemeStatus that has no named member ends up
            ' here.
            Case Else : Return If(lDark, mDarkControlColor, SystemColors.Window)
        End Select
    End Function

    ''' <summary>
    ''' Only the controls inside change, so the group caption keeps the theme's text colour.
    ''' </summary>
    <System.ComponentModel.Description("Abilita o disabilita i controlli di un GroupBox")>
    Public Sub SetGroupBoxControlsEnabled(groupBox As GroupBox, enabled As Boolean)
        ' Only the group's direct children are changed. A nested container that is disabled also
        ' disables what it holds, and the GroupBox itself stays enabled.
        For Each ctl As Control In groupBox.Controls
            ctl.Enabled = enabled
        Next
    End Sub

End Module
