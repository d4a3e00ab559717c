''' <summary>
''' Extends the tool strip so that users can reorder, show and hide its items through a customize
''' dialog, and so that the layout is saved to and restored from an XML file per user. SaveLayout
''' records each item's name, with every separator stored under one shared name, plus whether it is
''' shown, into a ToolStripSettings instance that it serializes. LoadLayout and the OK path of
''' UserCustomize rebuild the strip the same way: they remove all separators, hide every item, then
''' append items in the wanted order, creating new separators and moving matched items to the end.
''' ScalePercent and Theme are only passed on to the dialog.
''' </summary>
Public Class ToolStripPlus
    Inherits ToolStrip

    Private mTheme As String = "light" ' Default theme
    ''' <summary>
    ''' There is no range check, so any integer is stored and passed to the dialog unchanged.
    ''' </summary>
    Private mScalePercent As Integer = 100 ' Default scale percent

    ' Scala dei controlli
    <System.ComponentModel.Description("Scala in % dei controlli")>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("Layout")>
    Public Property ScalePercent As Integer
        Get
            Return mScalePercent
        End Get
        Set
            mScalePercent = Value
        End Set
    End Property

    ' Tema della UI
    <System.ComponentModel.Description("Tema UI")>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("Layout")>
    Public Property Theme As String
        Get
            Return mTheme
        End Get
        Set
            mTheme = Value
        End Set
    End Property

    <System.ComponentModel.Description("Restituisce il pulsante in funzione del tag")>
    Public Function GetToolStripItemByTag(ByVal tag As String) As ToolStripItem
        ' Items are searched in order and the first one whose Tag text matches is returned; items
        ' with no Tag are skipped, and Nothing is returned when none matches.
        For Each tsi As ToolStripItem In Items
            If Not tsi.Tag Is Nothing AndAlso tsi.Tag.ToString = tag Then
                Return tsi
            End If
        Next
        Return Nothing
    End Function

    <System.ComponentModel.Description("Restituisce il pulsante in funzione del nome")>
    Public Function GetToolStripItemByName(ByVal name As String) As ToolStripItem
        ' If several items share a name, only the first one in Items order is returned; Nothing is
        ' returned when none matches.
        For Each tsi As ToolStripItem In Items
            If Not tsi.Name Is Nothing AndAlso tsi.Name.ToString = name Then
                Return tsi
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The same instance is used by both save and load, and its entries are replaced on each call.
    ''' </summary>
    Private toolStripSetting As ToolStripSettings = New ToolStripSettings
    ''' <summary>
    ''' Separators are recreated rather than matched, so each one is recorded under this fixed name
    ''' instead of its own.
    ''' </summary>
    Private lSeparatorName As String = "ToolStripSeparator"

    <System.ComponentModel.Description("Ripristina il layout del ToolStrip")>
    Public Function LoadLayout(Optional ByVal key As String = "") As Boolean

        Dim configurationFile As String
        ' The file name is the control's Name plus an optional key, e.g. Name "tsMain" with key
        ' "edit" gives tsMain_edit.xml, and an empty key gives tsMain.xml.
        configurationFile = Application.LocalUserAppDataPath & "\" & Me.Name & IIf(key = "", "", "_" + key).ToString & ".xml"
        ' If the file is missing, this returns False and leaves the strip untouched.
        If (toolStripSetting.LoadToolStripSettings(configurationFile)) Then

            Me.SuspendLayout()
            ' The non-separator items are kept here so that saved names can be matched after Items
            ' has been rearranged.
            Dim mToolStripListOld As New List(Of ToolStripItem)
            For Each mToolStripItem As ToolStripItem In Items
                If TypeOf mToolStripItem Is ToolStripSeparator = False Then
                    mToolStripListOld.Add(mToolStripItem)
                End If
            Next

            ' This copy is iterated instead of Items because removing from a collection while
            ' enumerating it breaks the enumeration.
            Dim mToolStripListNews As New List(Of ToolStripItem)
            For Each mToolStripItem As ToolStripItem In Items
                mToolStripListNews.Add(mToolStripItem)
            Next

            For Each mToolStripItem As ToolStripItem In mToolStripListNews
                If TypeOf mToolStripItem Is ToolStripSeparator Then
                    Items.Remove(mToolStripItem)
                Else
                    mToolStripItem.Visible = False
                End If
            Next

            ' Entries are handled in their saved order and each shown entry is appended, so Items
            ' ends up in file order. Hidden entries, and items not in the file, stay hidden.
            For i As Integer = 0 To toolStripSetting.ToolStripItemSettings.Count - 1

                If toolStripSetting.ToolStripItemSettings(i).ToolStripItemVisible Then

                    If toolStripSetting.ToolStripItemSettings(i).ToolStripItemName = lSeparatorName Then

                        Dim mToolStripSeparator As New ToolStripSeparator
                        ' A random number is appended so that recreated separators do not all
                        ' carry exactly the same name.
                        mToolStripSeparator.Name = lSeparatorName & (New Random).Next.ToString
                        Items.Add(mToolStripSeparator)
                    Else
                        For Each mToolStripItem As ToolStripItem In mToolStripListOld

                            If toolStripSetting.ToolStripItemSettings(i).ToolStripItemName = mToolStripItem.Name Then

                                ' This is the same object, so removing it and adding it again
                                ' moves it to the end of Items.
                                Dim mNewToolStripItem As ToolStripItem = mToolStripItem

                                mNewToolStripItem.Visible = True
                                Items.Remove(mToolStripItem)
                                Items.Add(mNewToolStripItem)

                            End If

                        Next
                    End If
                End If
            Next

            Me.ResumeLayout()
    
            ' True is returned even when no saved name matched any current item.
            Return True

        Else

            Return False

        End If

    End Function

    <System.ComponentModel.Description("Salva il layout del ToolStrip")>
    Public Sub SaveLayout(Optional ByVal key As String = "")
        Dim configurationFile As String
        configurationFile = Application.LocalUserAppDataPath & "\" & Me.Name & IIf(key = "", "", "_" + key).ToString & ".xml"
        toolStripSetting.Clear()
        For Each mToolStripItem As ToolStripItem In Items
            If TypeOf mToolStripItem Is ToolStripSeparator Then
                toolStripSetting.Add(lSeparatorName, mToolStripItem.Visible Or mToolStripItem.IsOnOverflow)
            Else
                toolStripSetting.Add(mToolStripItem.Name, mToolStripItem.Visible Or mToolStripItem.IsOnOverflow)
            End If
        Next
        toolStripSetting.SaveToolStripSettings(configurationFile)
    End Sub

    <System.ComponentModel.Description("Consente all'utente di personalizzare la toolbar")>
    Public Function UserCustomize() As DialogResult

        Dim ToolStripCustomize As New frmToolStripCustomize(mScalePercent, mTheme)

        For Each mToolStripItem As ToolStripItem In Items
            If mToolStripItem.Visible Or mToolStripItem.IsOnOverflow Then
                If TypeOf mToolStripItem Is ToolStripSeparator Then
                    Dim mListViewItem As New ListViewItem
                    mListViewItem.Name = lSeparatorName
                    ToolStripCustomize.lstCurrentItems.Items.Add(mListViewItem)
                Else
                    Dim mListViewItem As New ListViewItem
                    ' The label is the Text with mnemonic ampersands removed ("&Save" becomes
                    ' "Save"); failing that, the tooltip, the Tag or the Name is used.
                    If mToolStripItem.Text <> "" Then
                        mListViewItem.Text = mToolStripItem.Text.Replace("&", "")
                    ElseIf mToolStripItem.ToolTipText <> "" Then
                        mListViewItem.Text = mToolStripItem.ToolTipText
                    ElseIf Not IsNothing(mToolStripItem.Tag) Then
                        mListViewItem.Text = mToolStripItem.Tag.ToString
                    Else
                        mListViewItem.Text = mToolStripItem.Name
                    End If
                    ' The ListViewItem Name carries the item Name, which is the only key used to
                    ' map the dialog's list back to toolbar items on OK.
                    mListViewItem.Name = mToolStripItem.Name
                    If Not mToolStripItem.Image Is Nothing Then
                        ' The image is stored under the item name so that ImageKey can find it.
                        ToolStripCustomize.ImageList1.Images.Add(mToolStripItem.Name, mToolStripItem.Image)
                        mListViewItem.ImageKey = mToolStripItem.Name
                    End If
                    ToolStripCustomize.lstCurrentItems.Items.Add(mListViewItem)
                End If
            Else
                If Not TypeOf mToolStripItem Is ToolStripSeparator Then
                    Dim mListViewItem As New ListViewItem
                    If mToolStripItem.Text <> "" Then
                        mListViewItem.Text = mToolStripItem.Text.Replace("&", "")
                    ElseIf mToolStripItem.ToolTipText <> "" Then
                        mListViewItem.Text = mToolStripItem.ToolTipText
                    ElseIf Not IsNothing(mToolStripItem.Tag) Then
                        mListViewItem.Text = mToolStripItem.Tag.ToString
                    Else
                        mListViewItem.Text = mToolStripItem.Name
                    End If
                    mListViewItem.Name = mToolStripItem.Name
                    If Not mToolStripItem.Image Is Nothing Then
                        ToolStripCustomize.ImageList1.Images.Add(mToolStripItem.Name, mToolStripItem.Image)
                        mListViewItem.ImageKey = mToolStripItem.Name
                    End If
                    ToolStripCustomize.lstAvailableItems.Items.Add(mListViewItem)
                End If
            End If
        Next

        ' On OK the strip is rebuilt in the same way as LoadLayout, but in the order of
        ' lstCurrentItems; any other result leaves the strip unchanged.
        Dim mResult As DialogResult = ToolStripCustomize.ShowDialog
        If mResult = Windows.Forms.DialogResult.OK Then
            Me.SuspendLayout()

            Dim mToolStripListOld As New List(Of ToolStripItem)
            For Each mToolStripItem As ToolStripItem In Items
                If TypeOf mToolStripItem Is ToolStripSeparator = False Then
                    mToolStripListOld.Add(mToolStripItem)
                End If
            Next

            Dim mToolStripListNews As New List(Of ToolStripItem)
            For Each mToolStripItem As ToolStripItem In Items
                mToolStripListNews.Add(mToolStripItem)
            Next

            For Each mToolStripItem As ToolStripItem In mToolStripListNews
                If TypeOf mToolStripItem Is ToolStripSeparator Then
                    Items.Remove(mToolStripItem)
                Else
                    mToolStripItem.Visible = False
                End If
            Next

            ' Items missing from the current list stay hidden, which is how items are removed from
            ' the toolbar.
            For Each mListViewItem As ListViewItem In ToolStripCustomize.lstCurrentItems.Items
                If mListViewItem.Name = lSeparatorName Then
                    Dim mToolStripSeparator As New ToolStripSeparator
                    mToolStripSeparator.Name = lSeparatorName & (New Random).Next.ToString
                    Items.Add(mToolStripSeparator)
                Else


                    For Each mToolStripItem As ToolStripItem In mToolStripListOld
                        If mListViewItem.Name = mToolStripItem.Name Then
                            Dim mNewToolStripItem As ToolStripItem = mToolStripItem
                            mNewToolStripItem.Visible = True
                            Items.Remove(mToolStripItem)
                            Items.Add(mNewToolStripItem)
                        End If
                    Next
                End If
            Next

            Me.ResumeLayout()
        Else

        End If

        ' The dialog is disposed after either result, and the result is returned so the caller can
        ' tell whether the layout changed.
        ToolStripCustomize.Dispose()

        Return mResult

    End Function
End Class
