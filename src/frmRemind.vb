''' <summary>
''' Trial reminder shown when a trial copy closes: says the copy is a trial and how to register.
''' Closing it only closes the reminder; nothing here lifts the trial.
''' </summary>
Friend Class frmRemind
    Inherits System.Windows.Forms.Form

    ''' <summary>True when the trial period is over (the text says so); False for a reminder.</summary>
    Friend TrialExpired As Boolean = False

    Private ReadOnly _message As New Label

    Friend Sub New()
        Me.Text = Base.gProgName
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(380, 150)
        _message.SetBounds(12, 12, 356, 90)
        Dim cmdClose As New Button With {.Text = "Close", .DialogResult = DialogResult.OK}
        cmdClose.SetBounds(293, 114, 75, 24)
        Me.AcceptButton = cmdClose
        Me.CancelButton = cmdClose
        Me.Controls.AddRange(New Control() {_message, cmdClose})
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        If TrialExpired Then
            _message.Text = "The trial period of " & Base.gProgName & " has ended." & Environment.NewLine & Environment.NewLine & _
                "To keep using it, buy a licence and enter your code with Help > Enter Registration Code."
        Else
            _message.Text = "Thank you for trying " & Base.gProgName & "." & Environment.NewLine & Environment.NewLine & _
                "This is a trial version. If you find it useful, please buy a licence and enter your code with Help > Enter Registration Code."
        End If
    End Sub

End Class
