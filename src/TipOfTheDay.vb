''' <summary>
''' Tip of the Day: shows the tip after LastTipNum, steps on with Next and leaves LastTipNum at the
''' last tip shown. Unless OverideStartup is set (opened from the menu), Display shows nothing when
''' the user has turned the tips off.
''' </summary>
Friend Class TipOfTheDay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One-based number of the tip shown last; 0 means none yet, so the first step shows tip 1
    ''' (Tips(0)).
    ''' </summary>
    Friend LastTipNum As Integer = 0
    ''' <summary>
    ''' When True, Display opens the dialog even though the stored setting is "FALSE".
    ''' </summary>
    Friend OverideStartup As Boolean = False

    ''' <summary>
    ''' The order of this array fixes the tip numbers: the entry at index i is tip i + 1.
    ''' </summary>
    Private Shared ReadOnly Tips As String() = { _
        "Drag a branch onto another branch to move it, together with everything below it.", _
        "Right-click a branch for its menu: add a sub branch, rename it or change its icon under Properties.", _
        "Bookmarks take you straight back to a topic. Add one from the Bookmarks menu.", _
        "Find searches the titles and the text of every topic. Double-click a result to go to it.", _
        "Templates give a topic a ready-made form to fill in. Rapid Entry adds several such topics in one go.", _
        "Selective Print prints or exports just the branches you tick.", _
        "The Export wizard saves the whole pad with bookmarks, settings and templates in one file; the Import wizard reads it back.", _
        "Set the fonts of the tree and of the notes, and the sort order of the tree, under Tools > Options.", _
        "Insert a quick link to a web page, an e-mail address or a file; click it in the note to open it."}

    Private ReadOnly _tipText As New Label
    Private ReadOnly _showAtStartup As New CheckBox

    Friend WriteOnly Property FormIcon() As Icon
        Set(ByVal Value As Icon)
            Me.Icon = Value
        End Set
    End Property

    Friend Sub New()
        Me.Text = "Tip of the Day"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(380, 160)
        _tipText.SetBounds(12, 12, 356, 90)
        _tipText.BorderStyle = BorderStyle.Fixed3D
        _showAtStartup.Text = "Show tips at startup"
        _showAtStartup.SetBounds(12, 116, 170, 24)
        Dim cmdNext As New Button With {.Text = "Next Tip"}
        cmdNext.SetBounds(208, 116, 75, 24)
        ' NextTipClick is also called directly from Display with Nothing for both arguments, which
        ' it never reads.
        AddHandler cmdNext.Click, AddressOf NextTipClick
        ' Its DialogResult closes the dialog without a handler; as both AcceptButton and
        ' CancelButton it also answers Enter and Esc.
        Dim cmdClose As New Button With {.Text = "Close", .DialogResult = DialogResult.OK}
        cmdClose.SetBounds(293, 116, 75, 24)
        Me.AcceptButton = cmdClose
        Me.CancelButton = cmdClose
        Me.Controls.AddRange(New Control() {_tipText, _showAtStartup, cmdNext, cmdClose})
    End Sub

    Friend Sub Display()
        ' Any stored text except "FALSE" (in any case) counts as on, so a missing setting shows
        ' the tips.
        Dim lbooShow As Boolean = (AppBasic.apphealth.GetSetting("Show Tips at Startup", "TRUE").ToUpper <> "FALSE")
        ' With tips off and no override, nothing is shown and the setting is left as it is.
        If Not lbooShow AndAlso Not OverideStartup Then Exit Sub
        ' The box starts from the stored value, so a dialog opened from the menu while tips are
        ' off opens unticked.
        _showAtStartup.Checked = lbooShow
        ' Steps before showing, so the dialog opens on the tip after the one seen last: LastTipNum
        ' 3 shows tip 4.
        NextTipClick(Nothing, Nothing)
        Me.ShowDialog()
        ' Runs however the dialog was closed; CStr(Boolean).ToUpper stores "TRUE" or "FALSE", the
        ' values the test in Display compares against.
        AppBasic.apphealth.SaveSetting("Show Tips at Startup", CStr(_showAtStartup.Checked).ToUpper)
    End Sub

    ''' <summary>Tip numbers run 1 to the number of tips and then start again at 1.</summary>
    Private Sub NextTipClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Wraps and repairs the counter: with 9 tips, LastTipNum 9 (or -2) becomes 0 and then 1,
        ' so tip 1 follows tip 9.
        If LastTipNum < 0 OrElse LastTipNum >= Tips.Length Then LastTipNum = 0
        LastTipNum += 1
        _tipText.Text = Tips(LastTipNum - 1)
    End Sub

End Class
