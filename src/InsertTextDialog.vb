''' <summary>
''' Asks for the text of a quick link (a web address, an e-mail address or a file path) to put
''' into the note. A file path is turned into a file:// link with its spaces escaped, which the
''' pad decodes again when the link is clicked.
''' </summary>
Friend Class InsertTextDialog
    Inherits System.Windows.Forms.Form

    ''' <summary>The text to insert; "" when the dialog was cancelled or left empty.</summary>
    Friend ReturnText As String = ""

    Private ReadOnly _linkBox As New TextBox

    Friend Sub New()
        Me.Text = "Insert Quick Link"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(380, 96)
        Dim lblLink As New Label With {.Text = "Link (web address, e-mail or file path):", .Location = New Point(10, 10), .AutoSize = True}
        _linkBox.SetBounds(10, 30, 360, 20)
        Dim cmdOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
        cmdOK.SetBounds(210, 62, 75, 24)
        AddHandler cmdOK.Click, AddressOf OKClick
        Dim cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
        cmdCancel.SetBounds(295, 62, 75, 24)
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdCancel
        Me.Controls.AddRange(New Control() {lblLink, _linkBox, cmdOK, cmdCancel})
    End Sub

    Private Sub OKClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim lstrLink As String = _linkBox.Text.Trim
        If lstrLink = "" Then
            ReturnText = ""
        ElseIf lstrLink.Contains("@") AndAlso Not lstrLink.Contains(":") AndAlso Not lstrLink.Contains(" ") Then
            ReturnText = "mailto:" & lstrLink
        ElseIf lstrLink.Length > 2 AndAlso (lstrLink.Substring(1, 2) = ":\" OrElse lstrLink.StartsWith("\\") OrElse lstrLink.StartsWith("/")) Then
            ReturnText = "file://" & lstrLink.Replace("%", "%25").Replace(" ", "%20")
        Else
            ReturnText = lstrLink.Replace(" ", "%20")
        End If
    End Sub

End Class
