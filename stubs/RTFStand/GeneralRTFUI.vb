' Stand-in for RTFStand.GeneralRTFUI (outside library): the editor's change-case command, the
' font style flags of the settings, and importing an RTF or text file into a rich text box.
Imports System.IO

Public Module GeneralRTFUI

    Public Enum CaseType
        Uppercase
        Lowercase
        Capitalise
        SentenceCase
    End Enum

    ' Bold/Underlined/Italic/StrikeOut flags of a font kept in the settings as text ("True"/"False").
    Public Class OtherFontSettings
        Public Bold As Boolean
        Public Italic As Boolean
        Public StrikeOut As Boolean
        Public Underlined As Boolean
    End Class

    ' Changes the case of the selected text. The selection is copied into the scratch box, changed
    ' there character by character (so each character keeps its own formatting) and put back in
    ' one step; the same text stays selected.
    Public Sub CaseChange(ByVal rtb As RichTextBox, ByVal Type As CaseType, ByVal scratch As RichTextBox)
        Dim full As String = rtb.Text
        Dim start As Integer = Math.Min(rtb.SelectionStart, full.Length)
        Dim length As Integer = Math.Min(rtb.SelectionLength, full.Length - start)
        If length <= 0 Then Exit Sub
        Dim before As String = full.Substring(0, start).TrimEnd(" "c, ControlChars.Tab)
        Dim sentenceStart As Boolean = before = "" OrElse (".!?" & vbLf & vbCr).Contains(before(before.Length - 1))
        Dim oldText As String = full.Substring(start, length)
        Dim newText As String = ChangeCase(oldText, Type, sentenceStart)
        If newText = oldText Then Exit Sub

        rtb.Select(start, length)
        scratch.Rtf = rtb.SelectedRtf
        ' Some rich text boxes end pasted RTF with an extra paragraph mark: it is cut off again.
        If scratch.TextLength > length Then
            scratch.Select(length, scratch.TextLength - length)
            scratch.SelectedText = ""
        End If
        For i As Integer = 0 To Math.Min(length, scratch.TextLength) - 1
            If oldText(i) <> newText(i) Then
                scratch.Select(i, 1)
                scratch.SelectedText = newText(i)
            End If
        Next
        rtb.SelectedRtf = scratch.Rtf
        scratch.Rtf = ""
        Dim expected As String = full.Substring(0, start) & newText & full.Substring(start + length)
        Dim now As String = rtb.Text
        Do While now.Length > expected.Length
            Dim i As Integer = 0
            Do While i < expected.Length AndAlso now(i) = expected(i)
                i += 1
            Loop
            If now(i) <> vbLf AndAlso now(i) <> vbCr Then Exit Do
            rtb.Select(i, 1)
            rtb.SelectedText = ""
            now = rtb.Text
        Loop
        rtb.Select(start, length)
    End Sub

    ' Case change of plain text; same length as the input. Capitalise makes every word start with a
    ' capital, SentenceCase only the first letter of each sentence (the rest goes to lower case).
    Public Function ChangeCase(ByVal text As String, ByVal Type As CaseType, ByVal atSentenceStart As Boolean) As String
        Select Case Type
            Case CaseType.Uppercase
                Return text.ToUpper
            Case CaseType.Lowercase
                Return text.ToLower
        End Select
        Dim chars() As Char = text.ToLower.ToCharArray
        Dim capNext As Boolean = atSentenceStart OrElse Type = CaseType.Capitalise
        For i As Integer = 0 To chars.Length - 1
            If Char.IsLetterOrDigit(chars(i)) Then
                If capNext Then chars(i) = Char.ToUpper(chars(i))
                capNext = False
            ElseIf Type = CaseType.Capitalise Then
                capNext = Not (chars(i) = "'"c AndAlso i > 0 AndAlso Char.IsLetter(chars(i - 1)))
            ElseIf ".!?".Contains(chars(i)) OrElse chars(i) = ControlChars.Lf Then
                capNext = True
            End If
        Next
        Return New String(chars)
    End Function

    ' Asks for an RTF or text file (by the stream type) and inserts it at the caret of the box,
    ' replacing any selection. The status bar tells which file went into which topic.
    Public Sub LoadFileToRtb(ByVal streamType As RichTextBoxStreamType, ByVal rtb As RichTextBox, ByVal caption As String, ByVal statusBar As StatusBar, ByVal nodePath As String)
        Dim fileName As String
        Using dlg As New OpenFileDialog
            If streamType = RichTextBoxStreamType.PlainText Then
                dlg.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
            Else
                dlg.Filter = "Rich text files (*.rtf)|*.rtf|All files (*.*)|*.*"
            End If
            dlg.Title = caption
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            fileName = dlg.FileName
        End Using
        Try
            LoadFile(streamType, rtb, fileName)
        Catch ex As Exception
            MessageBox.Show(ex.Message, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Dim status As String = Path.GetFileName(fileName) & " -> " & nodePath
        If statusBar Is Nothing Then Exit Sub
        If statusBar.ShowPanels AndAlso statusBar.Panels.Count > 0 Then statusBar.Panels(0).Text = status Else statusBar.Text = status
    End Sub

    ' Inserts the file's content at the caret of the box.
    Public Sub LoadFile(ByVal streamType As RichTextBoxStreamType, ByVal rtb As RichTextBox, ByVal fileName As String)
        If streamType = RichTextBoxStreamType.PlainText Then
            rtb.SelectedText = File.ReadAllText(fileName)
        Else
            rtb.SelectedRtf = File.ReadAllText(fileName, System.Text.Encoding.Default)
        End If
    End Sub
End Module
