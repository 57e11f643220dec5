' Stand-in for AppBasic's CoolbarFuncs module: making the buttons of Coolbar bands.
Public Module CoolbarFuncs

    ''' <summary>A toolbar button with the tooltip, image, tag (the name the code dispatches on), style and drop-down menu given.</summary>
    Public Function CreateButton(ByVal toolTip As String, ByVal imageIndex As Integer, ByVal tag As String, ByVal style As ToolBarButtonStyle, ByVal dropDownMenu As ContextMenu) As ToolBarButton
        Dim lobjButton As New ToolBarButton
        lobjButton.ToolTipText = toolTip
        lobjButton.ImageIndex = imageIndex
        lobjButton.Tag = tag
        lobjButton.Style = style
        If dropDownMenu IsNot Nothing Then lobjButton.DropDownMenu = dropDownMenu
        Return lobjButton
    End Function

End Module
