' Stand-in for RTFStand.Symbol (outside library): a character map dialog. The caller inserts the
' chosen character in the chosen font.
Public Class Symbol
    Inherits HelpedDialog

    Friend WithEvents cboFont As ComboBox
    Friend WithEvents pnlChars As FlowLayoutPanel
    Friend lblPreview As Label
    Private mChar As String = ""
    Private mReturnChar As String = ""
    Private mReturnFont As String = ""

    ' The chosen character, or "" when cancelled.
    Public ReadOnly Property ReturnChar() As String
        Get
            Return mReturnChar
        End Get
    End Property

    ' The name of the font the character was chosen in.
    Public ReadOnly Property ReturnFont() As String
        Get
            Return mReturnFont
        End Get
    End Property

    Public Sub New()
        MyBase.New(520, 420)
        Me.Text = "Symbol"
        AddControl(Of Label)("lblFont", "Font:", 10, 13, 40, 18)
        cboFont = AddControl(Of ComboBox)("cboFont", "", 50, 10, 250, 21)
        cboFont.DropDownStyle = ComboBoxStyle.DropDownList
        lblPreview = AddControl(Of Label)("lblPreview", "", 430, 5, 80, 40)
        lblPreview.TextAlign = ContentAlignment.MiddleCenter
        lblPreview.BorderStyle = BorderStyle.FixedSingle
        pnlChars = AddControl(Of FlowLayoutPanel)("pnlChars", "", 10, 50, 500, 320)
        pnlChars.AutoScroll = True
        For c As Integer = 33 To 255
            If c >= 127 AndAlso c < 161 Then Continue For
            Dim b As New Button
            b.Name = "chr" & c
            b.Text = ChrW(c)
            b.Size = New Size(28, 28)
            b.Margin = New Padding(1)
            AddHandler b.Click, AddressOf OnCharClick
            AddHandler b.DoubleClick, AddressOf OnCharDoubleClick
            pnlChars.Controls.Add(b)
        Next
        For Each f As FontFamily In FontFamily.Families
            cboFont.Items.Add(f.Name)
        Next
        Dim i As Integer = cboFont.Items.IndexOf("Symbol")
        If i < 0 Then i = cboFont.Items.IndexOf(Control.DefaultFont.FontFamily.Name)
        If cboFont.Items.Count > 0 Then cboFont.SelectedIndex = Math.Max(i, 0)
        AddHandler AddOkCancel().Click, AddressOf OnOK
    End Sub

    Private Sub cboFont_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboFont.SelectedIndexChanged
        Dim f As Font
        Try
            f = New Font(CStr(cboFont.SelectedItem), 11)
        Catch
            Exit Sub
        End Try
        pnlChars.Font = f
        lblPreview.Font = New Font(f.FontFamily, 20)
    End Sub

    Private Sub OnCharClick(ByVal sender As Object, ByVal e As EventArgs)
        mChar = CType(sender, Control).Text
        lblPreview.Text = mChar
    End Sub

    Private Sub OnCharDoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        OnCharClick(sender, e)
        OnOK(sender, e)
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub OnOK(ByVal sender As Object, ByVal e As EventArgs)
        If mChar = "" Then Exit Sub
        mReturnChar = mChar
        mReturnFont = CStr(cboFont.SelectedItem)
    End Sub
End Class
