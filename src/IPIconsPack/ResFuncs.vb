''' <summary>
''' Layout of the program's four tool bar bands (0 Standard, 1 Tree, 2 Font, 3 Search) and the
''' mapping of stored image numbers to tree icons. The sizes follow the button images of
''' Resource.ilToolButtons256 and the buttons PadForm.BuildToolbars puts on each band.
''' </summary>
Public Module ResFuncs

    ' A tool bar button is its 24 pixel image plus the button border; a separator is narrow.
    Private Const ButtonWidth As Integer = 31
    Private Const SeparatorWidth As Integer = 8
    Private Const BandHeight As Integer = 34

    ' Spacer buttons under the combo boxes of the Font and Search bands.
    Private Const FontComboSpacers As Integer = 9
    Private Const SearchComboSpacers As Integer = 4

    ' Buttons (spacers included) and separators of each band, as BuildToolbars adds them.
    Private ReadOnly BandButtons() As Integer = {14, 7, 11 + FontComboSpacers, 1 + SearchComboSpacers}
    Private ReadOnly BandSeparators() As Integer = {6, 3, 4, 1}

    ''' <summary>The width in pixels of tool bar band 0 to 3.</summary>
    Public Function GetToolbarWidth(ByVal band As Integer) As Integer
        Return BandButtons(band) * ButtonWidth + BandSeparators(band) * SeparatorWidth
    End Function

    ''' <summary>Where a band starts: Standard and Tree share the first row, Font and Search the second.</summary>
    Public Function GetToolbarIntialLocation(ByVal band As Integer) As Point
        Select Case band
            Case 1
                Return New Point(GetToolbarWidth(0), 0)
            Case 2
                Return New Point(0, BandHeight)
            Case 3
                Return New Point(GetToolbarWidth(2), BandHeight)
            Case Else
                Return New Point(0, 0)
        End Select
    End Function

    ''' <summary>The name the band positions are saved under in the configuration.</summary>
    Public Function GetToolbarIndentity() As String
        Return "IdeasPadToolbars"
    End Function

    ''' <summary>Top of a combo box placed on a band, centring it on the buttons.</summary>
    Public Function GetToolbarComboTop() As Integer
        Return 4
    End Function

    ''' <summary>Width of the font family combo box.</summary>
    Public Function GetToolbarFontStyleComboWidth() As Integer
        Return 150
    End Function

    ''' <summary>Width of the font size combo box.</summary>
    Public Function GetToolbarFontSizeComboWidth() As Integer
        Return 50
    End Function

    ''' <summary>Width of the search text combo box.</summary>
    Public Function GetToolbarSearchTextComboWidth() As Integer
        Return 115
    End Function

    ''' <summary>Spacer buttons under the two font combos (family at 10, size 10 pixels after it).</summary>
    Public Function GetToolbarNumOfFontComboSpacers() As Integer
        Return FontComboSpacers
    End Function

    ''' <summary>Spacer buttons under the search combo; the Search button follows them at index 5.</summary>
    Public Function GetToolbarNumOfSearchComboSpacers() As Integer
        Return SearchComboSpacers
    End Function

    ''' <summary>The tree icon index for a stored image number; a number outside the icons gives 0.</summary>
    Public Function GetImgIdx(ByVal imageNumber As Integer) As Integer
        If imageNumber < 0 OrElse imageNumber >= Resource.TreeIconCount Then Return 0
        Return imageNumber
    End Function

End Module
