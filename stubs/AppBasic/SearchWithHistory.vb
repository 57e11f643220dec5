' Stand-in for AppBasic's SearchWithHistory: gives a search combo box the list of earlier searches,
' kept in the settings, and a hint text while it is empty.
Public Class SearchWithHistory

    Private Const MaxHistory As Integer = 20
    Private ReadOnly mCombo As ComboBox
    Private ReadOnly mConfig As InitalXMLConfig

    ''' <summary>Fills combo with the searches saved in config and shows DefaultText in it.</summary>
    Public Sub New(ByVal combo As ComboBox, ByVal config As InitalXMLConfig)
        mCombo = combo
        mConfig = config
        For lintItem As Integer = 0 To CInt(strman.Val(config.GetValue("Search History Count", "0"))) - 1
            mCombo.Items.Add(config.GetValue("Search History " & lintItem, ""))
        Next
        mCombo.Text = DefaultText
    End Sub

    ''' <summary>The hint shown in the empty search box.</summary>
    Public ReadOnly Property DefaultText As String
        Get
            Return GetText("Search_DefaultText")
        End Get
    End Property

    ''' <summary>
    ''' Called when a search is asked for: False when the box holds nothing to search for; else the
    ''' text goes to the top of the history and True is returned.
    ''' </summary>
    Public Function ButtonClick(ByVal combo As ComboBox) As Boolean
        Dim lstrText As String = combo.Text
        If lstrText.Trim() = "" OrElse lstrText = DefaultText Then Return False
        combo.Items.Remove(lstrText)
        combo.Items.Insert(0, lstrText)
        Do While combo.Items.Count > MaxHistory
            combo.Items.RemoveAt(combo.Items.Count - 1)
        Loop
        combo.Text = lstrText
        Return True
    End Function

    ''' <summary>Saves the history into the settings it was read from.</summary>
    Public Sub SaveSearchHistory()
        For lintItem As Integer = 0 To mCombo.Items.Count - 1
            mConfig.SetValue("Search History " & lintItem, CStr(mCombo.Items(lintItem)))
        Next
        mConfig.SetValue("Search History Count", CStr(mCombo.Items.Count))
    End Sub

End Class
