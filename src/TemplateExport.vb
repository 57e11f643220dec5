''' <summary>
''' Exports the field values of the topics filled in from one template, one record per topic (its
''' title first), as tab-delimited text or as XML (TemplateEndFormat).
''' </summary>
Friend Class TemplateExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the XML value gives XML output. Every other TemplateOutput value produces tab-delimited
    ''' text. The caller sets this before showing the dialog.
    ''' </summary>
    Friend TemplateEndFormat As TemplateDataTypes.TemplateOutput = TemplateDataTypes.TemplateOutput.TabbedDelim

    Private ReadOnly _templateList As New ComboBox
    ''' <summary>
    ''' These are the topic rows loaded in OnLoad. ExportClick uses t(1) as the record title and
    ''' t(3) as the field data.
    ''' </summary>
    Private _topics As List(Of String())
    ''' <summary>
    ''' This list is read by the combo's SelectedIndex, so entry i must be the template ID of combo
    ''' item i.
    ''' </summary>
    Private ReadOnly _templateIDs As New List(Of String)

    Friend Sub New()
        Me.Text = "Export Template Data"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(360, 100)
        Dim lblTemplate As New Label With {.Text = "Template:", .Location = New Point(10, 14), .AutoSize = True}
        _templateList.SetBounds(80, 10, 270, 21)
        _templateList.DropDownStyle = ComboBoxStyle.DropDownList
        Dim cmdExport As New Button With {.Text = "Export..."}
        cmdExport.SetBounds(190, 66, 75, 24)
        AddHandler cmdExport.Click, AddressOf ExportClick
        Dim cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
        cmdCancel.SetBounds(275, 66, 75, 24)
        ' Pressing Enter runs the export.
        Me.AcceptButton = cmdExport
        Me.CancelButton = cmdCancel
        Me.Controls.AddRange(New Control() {lblTemplate, _templateList, cmdExport, cmdCancel})
    End Sub

    ''' <summary>Offers the templates that at least one topic uses.</summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        _topics = DialogPadData.FillTemplateList(_templateList, _templateIDs)
        ' With no templates, SelectedIndex stays -1, and ExportClick treats that as "no topic uses
        ' a template".
        If _templateList.Items.Count > 0 Then _templateList.SelectedIndex = 0
    End Sub

    Private Sub ExportClick(ByVal sender As Object, ByVal e As EventArgs)
        If _templateList.SelectedIndex < 0 Then
            MessageBox.Show(Me, "No topic in this pad uses a template.", Base.gProgName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim lstrID As String = _templateIDs(_templateList.SelectedIndex)
        Dim lstrFile As String
        Using dlg As New SaveFileDialog
            dlg.Filter = If(TemplateEndFormat = TemplateDataTypes.TemplateOutput.XML, "XML (*.xml)|*.xml", "Tab-delimited text (*.txt)|*.txt")
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            lstrFile = dlg.FileName
        End Using

        ' The columns are every field any of the topics has, in the order first met.
        Dim columns As New List(Of TemplateDataTypes.TemplateFields)
        Dim records As New List(Of KeyValuePair(Of String, Dictionary(Of String, String)))
        ' TemplateFieldsOf fills values in parallel with the fields it returns, so values(i)
        ' belongs to fields(i).
        For Each t As String() In DialogPadData.TopicsOfTemplate(_topics, lstrID)
            Dim values As New List(Of String)
            Dim fields As List(Of TemplateDataTypes.TemplateFields) = DialogPadData.TemplateFieldsOf(t(3), values)
            Dim record As New Dictionary(Of String, String)
            For i As Integer = 0 To fields.Count - 1
                ' Columns are matched by NormalField. For example, if topic A has Name and Date
                ' and topic B has Date and Place, the columns are Name, Date, Place.
                If Not columns.Any(Function(c) c.NormalField = fields(i).NormalField) Then
                    Dim f As TemplateDataTypes.TemplateFields = fields(i)
                    ' The column entry is tagged with the ID of the template being exported.
                    f.TemplateID = lstrID
                    columns.Add(f)
                End If
                ' If one topic has two fields with the same NormalField, the later value
                ' overwrites the earlier one.
                record(fields(i).NormalField) = values(i)
            Next
            ' Records are kept in a list of pairs keyed by title, so two topics with the same
            ' title stay as separate records.
            records.Add(New KeyValuePair(Of String, Dictionary(Of String, String))(t(1), record))
        Next

        ' The layout is TemplateData (Template, TemplateID), then one Record per topic (Title).
        ' Each record has one Field (Name) for every column, left empty where that topic lacks the
        ' field.
        If TemplateEndFormat = TemplateDataTypes.TemplateOutput.XML Then
            Using w As XmlWriter = XmlWriter.Create(lstrFile, New XmlWriterSettings With {.Indent = True})
                w.WriteStartElement("TemplateData")
                w.WriteAttributeString("Template", CStr(_templateList.SelectedItem))
                w.WriteAttributeString("TemplateID", lstrID)
                For Each r As KeyValuePair(Of String, Dictionary(Of String, String)) In records
                    w.WriteStartElement("Record")
                    w.WriteAttributeString("Title", r.Key)
                    For Each c As TemplateDataTypes.TemplateFields In columns
                        w.WriteStartElement("Field")
                        w.WriteAttributeString("Name", c.NormalField)
                        w.WriteString(If(r.Value.ContainsKey(c.NormalField), r.Value(c.NormalField), ""))
                        w.WriteEndElement()
                    Next
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
            End Using
        Else
            ' Tabs and line breaks inside a value become spaces, so each record stays one line.
            Dim sb As New System.Text.StringBuilder
            ' The header row is "Title" followed by the column names, separated by tabs, for
            ' example "Title<tab>Name<tab>Date".
            sb.AppendLine("Title" & String.Concat(columns.Select(Function(c) vbTab & CleanCell(c.NormalField))))
            For Each r As KeyValuePair(Of String, Dictionary(Of String, String)) In records
                ' A field the topic lacks gives an empty cell, so every row has the same number of
                ' tabs as the header.
                sb.AppendLine(CleanCell(r.Key) & String.Concat(columns.Select(Function(c) vbTab & CleanCell(If(r.Value.ContainsKey(c.NormalField), r.Value(c.NormalField), "")))))
            Next
            System.IO.File.WriteAllText(lstrFile, sb.ToString)
        End If
        ' The count is the number of topics of the template, including any that have no fields.
        MessageBox.Show(Me, records.Count & " records exported.", Base.gProgName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Shared Function CleanCell(ByVal value As String) As String
        ' CR and LF are replaced separately. For example, "a<tab>b" followed by CRLF and "c"
        ' becomes "a b  c", with two spaces where the line break was.
        Return value.Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " ")
    End Function

End Class
