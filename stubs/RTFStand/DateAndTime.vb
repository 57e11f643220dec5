' Stand-in for RTFStand.DateAndTime (outside library): a dialog listing the current date and time
' in several formats; the chosen text is handed back to be inserted into the editor.
Public Class DateAndTime
    Inherits HelpedDialog

    Private Shared ReadOnly Formats() As String = {"d", "D", "t", "T", "g", "G", "f", "F", "dd/MM/yyyy", "MM/dd/yyyy", "yyyy-MM-dd", "dd MMMM yyyy", "dddd, dd MMMM yyyy", "MMMM yyyy", "HH:mm", "HH:mm:ss", "h:mm tt", "yyyy-MM-dd HH:mm"}
    Friend WithEvents lstFormats As ListBox
    Private mReturnDate As String = ""

    ' The chosen date/time text, or "" when the dialog was cancelled.
    Public ReadOnly Property ReturnDate() As String
        Get
            Return mReturnDate
        End Get
    End Property

    Public Sub New()
        MyBase.New(300, 330)
        Me.Text = "Date and Time"
        AddControl(Of Label)("lblFormats", "Available formats:", 10, 10, 280, 18)
        lstFormats = AddControl(Of ListBox)("lstFormats", "", 10, 30, 280, 250)
        Dim now As Date = Date.Now
        For Each f As String In Formats
            Dim s As String = now.ToString(f)
            If Not lstFormats.Items.Contains(s) Then lstFormats.Items.Add(s)
        Next
        lstFormats.SelectedIndex = 0
        AddHandler AddOkCancel().Click, AddressOf OnOK
    End Sub

    Private Sub OnOK(ByVal sender As Object, ByVal e As EventArgs)
        If lstFormats.SelectedItem IsNot Nothing Then mReturnDate = CStr(lstFormats.SelectedItem)
    End Sub

    Private Sub lstFormats_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstFormats.DoubleClick
        OnOK(sender, e)
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
