''' <summary>
''' The captions the program shows: its name, with the pad or dialog it is about. A class of shared
''' functions, because a module's gProgName would clash with Base.gProgName.
''' </summary>
Friend Class AppCaption

    ''' <summary>The program's product version, read once from its file ("1.0.0 Trial" for a trial build).</summary>
    Friend Shared ReadOnly ProductVersion As String = FileVersionInfo.GetVersionInfo(GetType(AppCaption).Assembly.Location).ProductVersion

    ''' <summary>A trial build: its product version says "Trial".</summary>
    Private Shared ReadOnly IsTrial As Boolean = ProductVersion.ToUpper.Contains("TRIAL")

    ''' <summary>
    ''' "Detail - Ideaspad", or the program name alone for an empty detail; a trial build (its
    ''' product version says "Trial") is named "Ideaspad Trial".
    ''' </summary>
    Friend Shared Function GetCaption(ByVal strDetail As String) As String
        Dim lstrName As String = Base.gProgName
        If IsTrial Then lstrName &= " Trial"
        If (strDetail & "").Trim = "" Then Return lstrName
        Return strDetail & " - " & lstrName
    End Function

    ''' <summary>The program name, with the detail after it when one is given.</summary>
    Friend Shared Function gProgName(ByVal strDetail As String) As String
        If (strDetail & "").Trim = "" Then Return Base.gProgName
        Return Base.gProgName & " - " & strDetail
    End Function

    ''' <summary>
    ''' Prepares the pad's copy of its note for printing: a trial build adds a last line naming
    ''' the program the text was printed with, and the copy takes the selection of the pad's
    ''' editor, so that "selection only" prints just that text.
    ''' </summary>
    Friend Shared Sub PrepareForPrint(ByVal rtb As RichTextBox)
        If IsTrial Then
            rtb.Select(rtb.TextLength, 0)
            rtb.SelectedText = Environment.NewLine & "Printed with " & GetCaption("")
        End If
        Dim lfrmPad As PadForm = TryCast(rtb.FindForm(), PadForm)
        If lfrmPad IsNot Nothing Then rtb.Select(lfrmPad.Editor.SelectionStart, lfrmPad.Editor.SelectionLength)
    End Sub

End Class
