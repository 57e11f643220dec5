' Stand-in for RTFStand.LinkToFile (outside library): a dialog choosing a file, handed back as a
' file:// link (spaces escaped, so the editor sees one link; the pad decodes it when clicked).
Imports System.IO

Public Class LinkToFile
    Inherits HelpedDialog

    Friend txtFile As TextBox
    Private mReturnFile As String = ""

    ' The file link, or "" when cancelled or no file given.
    Public ReadOnly Property ReturnFile() As String
        Get
            Return mReturnFile
        End Get
    End Property

    Public Sub New()
        MyBase.New(420, 100)
        Me.Text = "Link to File"
        AddControl(Of Label)("lblFile", "File:", 10, 15, 40, 18)
        txtFile = AddControl(Of TextBox)("txtFile", "", 50, 12, 270, 20)
        AddHandler AddButton("btnBrowse", "Browse...", 330, 10).Click, AddressOf OnBrowse
        AddHandler AddOkCancel().Click, AddressOf OnOK
    End Sub

    Private Sub OnBrowse(ByVal sender As Object, ByVal e As EventArgs)
        Using dlg As New OpenFileDialog
            dlg.Filter = "All files (*.*)|*.*"
            If dlg.ShowDialog(Me) = DialogResult.OK Then txtFile.Text = dlg.FileName
        End Using
    End Sub

    Private Sub OnOK(ByVal sender As Object, ByVal e As EventArgs)
        Dim s As String = txtFile.Text.Trim
        If s <> "" Then mReturnFile = New Uri(Path.GetFullPath(s)).AbsoluteUri
    End Sub
End Class
