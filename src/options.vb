''' <summary>
''' Options: the general settings the pad reads back after the dialog (RefreshGeneralSettings,
''' ApplyFonts) or at the next start: tree sort order, startup page, move step, the fonts of
''' the notes and of the tree, and the template Rapid Entry uses.
''' </summary>
Friend Class options
    Inherits System.Windows.Forms.Form

    Private ReadOnly _sortBySequence As New CheckBox
    Private ReadOnly _showStartupPage As New CheckBox
    Private ReadOnly _moveStep As New NumericUpDown
    Private ReadOnly _documentFontLabel As New Label
    Private ReadOnly _treeFontLabel As New Label
    Private ReadOnly _rapidTemplate As New ComboBox
    ''' <summary>
    ''' Parallel to the combo's items: index 0 holds "" for "(none)", and each template's ID sits at
    ''' the same index as its title, so SelectedIndex indexes this list directly.
    ''' </summary>
    Private ReadOnly _rapidTemplateIDs As New List(Of String) From {""}
    ''' <summary>
    ''' Font and colour fields are loaded in OnLoad and replaced by PickFont.
    ''' </summary>
    Private _documentFont As Font
    Private _documentColour As Color
    Private _treeFont As Font
    Private _treeColour As Color
    ''' <summary>
    ''' Only a font with its flag set is written by SaveClick.
    ''' </summary>
    Private _documentFontChanged As Boolean = False
    Private _treeFontChanged As Boolean = False

    Friend Sub New()
        Me.Text = "Options"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(400, 260)

        _sortBySequence.Text = "Keep branches in their own order (not alphabetical)"
        _sortBySequence.SetBounds(12, 10, 370, 24)
        _showStartupPage.Text = "Show the startup page when the pad opens"
        _showStartupPage.SetBounds(12, 36, 370, 24)
        Dim lblStep As New Label With {.Text = "Move branch step:", .Location = New Point(12, 68), .AutoSize = True}
        _moveStep.SetBounds(150, 66, 60, 20)
        ' Range 1 to 1000, matching the clamp in OnLoad; NumericUpDown rejects a Value outside
        ' Minimum and Maximum.
        _moveStep.Minimum = 1
        _moveStep.Maximum = 1000
        Dim lblDocument As New Label With {.Text = "Note font:", .Location = New Point(12, 102), .AutoSize = True}
        _documentFontLabel.SetBounds(90, 102, 210, 20)
        Dim cmdDocumentFont As New Button With {.Text = "Font..."}
        cmdDocumentFont.SetBounds(310, 98, 75, 24)
        AddHandler cmdDocumentFont.Click, AddressOf DocumentFontClick
        Dim lblTree As New Label With {.Text = "Tree font:", .Location = New Point(12, 136), .AutoSize = True}
        _treeFontLabel.SetBounds(90, 136, 210, 20)
        Dim cmdTreeFont As New Button With {.Text = "Font..."}
        cmdTreeFont.SetBounds(310, 132, 75, 24)
        AddHandler cmdTreeFont.Click, AddressOf TreeFontClick
        Dim lblRapid As New Label With {.Text = "Rapid Entry template:", .Location = New Point(12, 170), .AutoSize = True}
        _rapidTemplate.SetBounds(150, 166, 150, 21)
        ' DropDownList allows only listed entries, so SelectedIndex always points into
        ' _rapidTemplateIDs.
        _rapidTemplate.DropDownStyle = ComboBoxStyle.DropDownList
        _rapidTemplate.Items.Add("(none)")
        Dim lobjForms() As IPTemplates._main.resources = Nothing
        Call New IPTemplates._main().HTMLForms(lobjForms)
        ' Each template adds its title to the box and its ID to the list in the same step, which
        ' keeps both lists aligned.
        For Each r As IPTemplates._main.resources In lobjForms
            _rapidTemplate.Items.Add(r.Title)
            _rapidTemplateIDs.Add(r.ID)
        Next

        Dim cmdOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
        cmdOK.SetBounds(230, 224, 75, 24)
        ' SaveClick runs before the dialog closes with OK; Cancel closes without saving anything.
        AddHandler cmdOK.Click, AddressOf SaveClick
        Dim cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
        cmdCancel.SetBounds(310, 224, 75, 24)
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdCancel
        Me.Controls.AddRange(New Control() {_sortBySequence, _showStartupPage, lblStep, _moveStep, lblDocument, _documentFontLabel, cmdDocumentFont, lblTree, _treeFontLabel, cmdTreeFont, lblRapid, _rapidTemplate, cmdOK, cmdCancel})
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Dim config As New AppBasic.InitalXMLConfig(AppBasic.InitalXMLConfig.XmlConfigType.AppConfig, "")
        ' Only "SEQNUM" (any case) ticks the box; the default "ALPHA" and any other value mean
        ' alphabetical order.
        _sortBySequence.Checked = (config.GetValue("Tree Sort Order", "ALPHA").ToUpper = "SEQNUM")
        _showStartupPage.Checked = CBool(config.GetValue("Show Startup Page", "TRUE"))
        ' Val reads the leading number and the result is clamped to 1–1000: "25x" gives 25, "0"
        ' gives 1, "5000" gives 1000.
        _moveStep.Value = Math.Min(Math.Max(CInt(Val(config.GetValue("Move Branch IncrDecr", "10"))), 1), 1000)
        ' ReadFont returns the font and sets the colour field through its ByRef argument.
        _documentFont = ReadFont(config, "Document", _documentColour)
        _treeFont = ReadFont(config, "Tree", _treeColour)
        ' IndexOf gives -1 for an ID not in the list, and Max turns that into 0, "(none)"; an
        ' empty stored ID also lands on 0.
        _rapidTemplate.SelectedIndex = Math.Max(0, _rapidTemplateIDs.IndexOf(TemplateFuncs.GetStandardRapidTemplate()))
        ShowFonts()
    End Sub

    ''' <summary>Reads the "&lt;prefix&gt; Font …" settings with the same defaults as ApplyFonts.</summary>
    Private Shared Function ReadFont(ByVal config As AppBasic.InitalXMLConfig, ByVal prefix As String, ByRef colour As Color) As Font
        Dim style As FontStyle = FontStyle.Regular
        ' Styles are combined with Or, so a font stored as bold and italic gets both flags.
        If CBool(config.GetValue(prefix & " Font Bold", "False")) Then style = style Or FontStyle.Bold
        If CBool(config.GetValue(prefix & " Font Underlined", "False")) Then style = style Or FontStyle.Underline
        If CBool(config.GetValue(prefix & " Font Italic", "False")) Then style = style Or FontStyle.Italic
        If CBool(config.GetValue(prefix & " Font Strikeout", "False")) Then style = style Or FontStyle.Strikeout
        colour = Color.FromName(config.GetValue(prefix & " Font Colour", "Black"))
        ' The size is parsed with Val and defaults to 8 points.
        Return New Font(config.GetValue(prefix & " Font Name", "Microsoft Sans Serif"), CSng(Val(config.GetValue(prefix & " Font Size", "8"))), style)
    End Function

    ''' <summary>
    ''' Writes the font in the form ApplyFonts reads: name, whole size, colour name, and each style
    ''' as True/False.
    ''' </summary>
    Private Shared Sub SaveFont(ByVal prefix As String, ByVal f As Font, ByVal colour As Color)
        AppBasic.apphealth.SaveSetting(prefix & " Font Name", f.Name)
        ' Rounded to whole points: 9.75 is stored as 10, so fractional sizes are not kept.
        AppBasic.apphealth.SaveSetting(prefix & " Font Size", CStr(CInt(Math.Round(f.Size))))
        ' A colour without a name is stored as "Black", because ReadFont reads the colour back by
        ' name.
        AppBasic.apphealth.SaveSetting(prefix & " Font Colour", If(colour.IsNamedColor, colour.Name, "Black"))
        ' CStr(Boolean) writes "True" or "False", which CBool in ReadFont reads back.
        AppBasic.apphealth.SaveSetting(prefix & " Font Bold", CStr(f.Bold))
        AppBasic.apphealth.SaveSetting(prefix & " Font Underlined", CStr(f.Underline))
        AppBasic.apphealth.SaveSetting(prefix & " Font Italic", CStr(f.Italic))
        AppBasic.apphealth.SaveSetting(prefix & " Font Strikeout", CStr(f.Strikeout))
    End Sub

    Private Sub ShowFonts()
        ' Shows the same rounded size that SaveFont would store.
        _documentFontLabel.Text = _documentFont.Name & ", " & CInt(Math.Round(_documentFont.Size)) & "pt, " & _documentColour.Name
        _treeFontLabel.Text = _treeFont.Name & ", " & CInt(Math.Round(_treeFont.Size)) & "pt, " & _treeColour.Name
    End Sub

    ''' <summary>
    ''' Returns False on Cancel, leaving the font and colour untouched; on OK, both ByRef arguments
    ''' receive the choice.
    ''' </summary>
    Private Function PickFont(ByRef f As Font, ByRef colour As Color) As Boolean
        Using dlg As New FontDialog
            dlg.ShowColor = True
            ' The dialog opens on the current font and colour.
            dlg.Font = f
            dlg.Color = colour
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return False
            f = dlg.Font
            ' Only a named colour can be stored, since the pad reads the colour back by name.
            colour = If(dlg.Color.IsNamedColor, dlg.Color, Color.FromName(dlg.Color.ToKnownColor().ToString()))
            ' A colour that has no known equivalent, such as a custom RGB mix, falls back to
            ' Black.
            If Not colour.IsKnownColor Then colour = Color.Black
        End Using
        Return True
    End Function

    Private Sub DocumentFontClick(ByVal sender As Object, ByVal e As EventArgs)
        If PickFont(_documentFont, _documentColour) Then
            ' The flag is set only after OK in the font dialog, so opening it and cancelling does
            ' not mark the font as changed.
            _documentFontChanged = True
            ShowFonts()
        End If
    End Sub

    Private Sub TreeFontClick(ByVal sender As Object, ByVal e As EventArgs)
        If PickFont(_treeFont, _treeColour) Then
            _treeFontChanged = True
            ShowFonts()
        End If
    End Sub

    ''' <summary>
    ''' Saves every setting and sets the globals that are otherwise read only at startup (sort order
    ''' and move step), so the tree rebuilt after the dialog already uses them. A font is written only
    ''' when it was changed here, so a font missing on this machine keeps its stored name.
    ''' </summary>
    Private Sub SaveClick(ByVal sender As Object, ByVal e As EventArgs)
        ' The globals are updated before the settings are saved, in the same values that are
        ' written to the settings.
        Base.gstrSortOrder = If(_sortBySequence.Checked, "SEQNUM", "ALPHA")
        Base.gintMoveBranchIncr = CInt(_moveStep.Value)
        AppBasic.apphealth.SaveSetting("Tree Sort Order", Base.gstrSortOrder)
        ' ToUpper stores "TRUE" or "FALSE", which CBool in OnLoad reads back.
        AppBasic.apphealth.SaveSetting("Show Startup Page", CStr(_showStartupPage.Checked).ToUpper)
        AppBasic.apphealth.SaveSetting("Move Branch IncrDecr", CStr(Base.gintMoveBranchIncr))
        ' Index 0 saves "" for "(none)"; any other index saves the ID of the chosen template.
        AppBasic.apphealth.SaveSetting("Rapid Entry Template", _rapidTemplateIDs(_rapidTemplate.SelectedIndex))
        ' Written under the "Document" and "Tree" prefixes that ReadFont uses in OnLoad.
        If _documentFontChanged Then SaveFont("Document", _documentFont, _documentColour)
        If _treeFontChanged Then SaveFont("Tree", _treeFont, _treeColour)
    End Sub

End Class
