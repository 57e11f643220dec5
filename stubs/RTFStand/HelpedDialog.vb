' Stand-in for the common base of the RTFStand editor dialogs (outside library): a fixed dialog
' whose caption and help file/topic the caller sets, with helpers to lay out controls in code.
Public MustInherit Class HelpedDialog
    Inherits Form

    Public HelpFile As String = ""
    Public HelpTopic As String = ""

    Public Property Caption() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property

    Protected Sub New(ByVal width As Integer, ByVal height As Integer)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(width, height)
    End Sub

    Protected Function AddControl(Of T As {Control, New})(ByVal name As String, ByVal text As String, ByVal left As Integer, ByVal top As Integer, ByVal width As Integer, ByVal height As Integer) As T
        Dim c As New T
        c.Name = name
        c.Text = text
        c.SetBounds(left, top, width, height)
        Me.Controls.Add(c)
        Return c
    End Function

    Protected Function AddButton(ByVal name As String, ByVal text As String, ByVal left As Integer, ByVal top As Integer, Optional ByVal result As DialogResult = DialogResult.None) As Button
        Dim b As Button = AddControl(Of Button)(name, text, left, top, 80, 25)
        b.DialogResult = result
        Return b
    End Function

    ' OK and Cancel in the bottom right corner; Help beside them when a help file is given.
    Protected Function AddOkCancel() As Button
        Dim top As Integer = Me.ClientSize.Height - 35
        Dim ok As Button = AddButton("btnOK", "OK", Me.ClientSize.Width - 180, top, DialogResult.OK)
        Me.AcceptButton = ok
        Me.CancelButton = AddButton("btnCancel", "Cancel", Me.ClientSize.Width - 90, top, DialogResult.Cancel)
        AddHandler AddButton("btnHelp", "Help", 10, top).Click, AddressOf ShowHelpTopic
        Return ok
    End Function

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Dim found() As Control = Me.Controls.Find("btnHelp", False)
        If found.Length > 0 Then found(0).Visible = (HelpFile <> "")
        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnHelpRequested(ByVal hevent As HelpEventArgs)
        ShowHelpTopic(Me, hevent)
        hevent.Handled = True
    End Sub

    Private Sub ShowHelpTopic(ByVal sender As Object, ByVal e As EventArgs)
        ' The topic is passed as a keyword: the HelpNavigator overloads do nothing under Mono.
        If HelpFile <> "" Then Help.ShowHelp(Me, HelpFile, HelpTopic)
    End Sub
End Class
