''' <summary>About box: the program's name, version and copyright, read from the assembly.</summary>
Friend Class frmAbout
    Inherits System.Windows.Forms.Form

    Friend Sub New()
        Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim lstrCopyright As String = ""
        For Each a As System.Reflection.AssemblyCopyrightAttribute In asm.GetCustomAttributes(GetType(System.Reflection.AssemblyCopyrightAttribute), False)
            lstrCopyright = a.Copyright
        Next
        Dim lstrProduct As String = Base.gProgName
        For Each a As System.Reflection.AssemblyProductAttribute In asm.GetCustomAttributes(GetType(System.Reflection.AssemblyProductAttribute), False)
            ' An absent or empty product attribute keeps gProgName as the name.
            If a.Product <> "" Then lstrProduct = a.Product
        Next

        Me.Text = "About " & lstrProduct
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(320, 130)
        ' Bold 12-point text in the form's own font family.
        Dim lblName As New Label With {.Text = lstrProduct, .Font = New Font(Me.Font.FontFamily, 12, FontStyle.Bold), .Location = New Point(12, 12), .AutoSize = True}
        Dim lblVersion As New Label With {.Text = "Version " & AppCaption.ProductVersion, .Location = New Point(12, 44), .AutoSize = True}
        Dim lblCopyright As New Label With {.Text = lstrCopyright, .Location = New Point(12, 66), .AutoSize = True}
        Dim cmdOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
        cmdOK.SetBounds(233, 96, 75, 24)
        ' OK serves as both AcceptButton and CancelButton, so Enter and Esc close the box.
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdOK
        Me.Controls.AddRange(New Control() {lblName, lblVersion, lblCopyright, cmdOK})
    End Sub

End Class
