' Stand-in for WinOnly.RTBFuncs, the vendor's RichTextBox helpers (on Windows they send
' EM_* messages to the control). Here the same work is done through RichTextBox's own members.

Public Module RTBFuncs

    ''' <summary>Which characters a character-format change applies to.</summary>
    Public Enum CHARFORMATRANGE
        SCF_SELECTION = 1
    End Enum

    ''' <summary>Number of characters in the box.</summary>
    Public Function GetTextLen(ByVal rtb As RichTextBox) As Integer
        Return rtb.TextLength
    End Function

    ''' <summary>Selects length characters from start.</summary>
    Public Sub SelectRange(ByVal rtb As RichTextBox, ByVal start As Integer, ByVal length As Integer)
        rtb.Select(start, length)
    End Sub

    ''' <summary>Wraps lines at the box's edge, or not.</summary>
    Public Sub SetWordWrap(ByVal rtb As RichTextBox, ByVal wrap As Boolean)
        rtb.WordWrap = wrap
    End Sub

    ''' <summary>Index of the character nearest to a point in the box's client area.</summary>
    Public Function GetTextPositionFromPoint(ByVal rtb As RichTextBox, ByVal pt As Point) As Integer
        Return rtb.GetCharIndexFromPosition(pt)
    End Function

    ''' <summary>
    ''' Gives the selected text of target the background (highlight) colour. The scratch box the
    ''' caller passes is not needed: the colour is set on target's selection directly, which keeps
    ''' the rest of its formatting as it is.
    ''' </summary>
    Public Sub SelectionBackColor(ByVal scratch As RichTextBox, ByVal color As Color, ByVal range As CHARFORMATRANGE, ByVal target As RichTextBox)
        target.SelectionBackColor = color
    End Sub
End Module
