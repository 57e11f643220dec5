' Stand-in for RTFStand.InsertUrl (outside library): a dialog asking for a web address, handed
' back to be inserted into the editor (which shows it as a link).
Public Class InsertUrl
    Inherits HelpedDialog

    Friend txtUrl As TextBox
    Private mReturnURL As String = ""

    ' The address typed, or "" when cancelled or left at the bare "http://".
    Public ReadOnly Property ReturnURL() As String
        Get
            Return mReturnURL
        End Get
    End Property

    Public Sub New()
        MyBase.New(380, 100)
        Me.Text = "Insert Hyperlink"
        AddControl(Of Label)("lblUrl", "Address:", 10, 15, 60, 18)
        txtUrl = AddControl(Of TextBox)("txtUrl", "http://", 70, 12, 300, 20)
        AddHandler AddOkCancel().Click, AddressOf OnOK
    End Sub

    Private Sub OnOK(ByVal sender As Object, ByVal e As EventArgs)
        Dim s As String = txtUrl.Text.Trim
        If s <> "http://" Then mReturnURL = s
    End Sub
End Class
