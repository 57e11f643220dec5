Imports System.IO

''' <summary>
''' The program's built-in HTML pages: the startup page and the template forms. Each page is an
''' embedded resource named "IPTemplates." followed by its file name.
''' </summary>
Public Class _main

    ''' <summary>One built-in template form: the title shown, its file and the template ID topics store.</summary>
    Public Class resources
        Public Title As String
        Public FileName As String
        Public ID As String

        Public Sub New(ByVal title As String, ByVal fileName As String, ByVal id As String)
            Me.Title = title
            Me.FileName = fileName
            Me.ID = id
        End Sub
    End Class

    Private Shared ReadOnly BuiltInForms() As resources = { _
        New resources("Contact", "contact.html", "SYSCONTACT"), _
        New resources("Task", "task.html", "SYSTASK"), _
        New resources("Meeting", "meeting.html", "SYSMEETING")}

    ''' <summary>The files that are copied beside the program with the startup page.</summary>
    Public Sub StartupFiles(ByRef files() As String)
        files = BuiltInForms.Select(Function(r) r.FileName).ToArray()
    End Sub

    ''' <summary>The file name of the startup page.</summary>
    Public Function GetStartupHTMLName() As String
        Return "startup.html"
    End Function

    ''' <summary>
    ''' Gives the built-in template forms and writes any that are missing beside the program, where
    ''' the browser loads them from.
    ''' </summary>
    Public Sub HTMLForms(ByRef forms() As resources)
        forms = CType(BuiltInForms.Clone(), resources())
        For Each r As resources In forms
            Dim path As String = System.IO.Path.Combine(Application.StartupPath, r.FileName)
            If Not File.Exists(path) Then
                Using s As Stream = GetType(_main).Assembly.GetManifestResourceStream("IPTemplates." & r.FileName), _
                      fs As New FileStream(path, FileMode.Create)
                    s.CopyTo(fs)
                End Using
            End If
        Next
    End Sub

    ''' <summary>
    ''' A dialog listing the built-in template forms. After OK, TempName is the template's title,
    ''' TempTitle its file marked "SYSTEM:" (a program template) and TemplateID its ID.
    ''' </summary>
    Public Class TemplateSelection
        Inherits Form

        Public TempName As String = ""
        Public TempTitle As String = ""
        Public TemplateID As String = ""

        Private WithEvents lstTemplates As New ListBox
        Private WithEvents cmdOK As New Button
        Private cmdCancel As New Button
        Private _forms() As resources

        Public Sub New()
            Text = "Select Template"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(300, 230)
            lstTemplates.SetBounds(10, 10, 280, 170)
            cmdOK.SetBounds(130, 190, 75, 25)
            cmdOK.Text = "OK"
            cmdCancel.SetBounds(215, 190, 75, 25)
            cmdCancel.Text = "Cancel"
            cmdCancel.DialogResult = DialogResult.Cancel
            Controls.AddRange(New Control() {lstTemplates, cmdOK, cmdCancel})
            AcceptButton = cmdOK
            CancelButton = cmdCancel
            Call New _main().HTMLForms(_forms)
            For Each r As resources In _forms
                lstTemplates.Items.Add(r.Title)
            Next
            If lstTemplates.Items.Count > 0 Then lstTemplates.SelectedIndex = 0
        End Sub

        Private Sub Choose(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click, lstTemplates.DoubleClick
            If lstTemplates.SelectedIndex < 0 Then Exit Sub
            Dim r As resources = _forms(lstTemplates.SelectedIndex)
            TempName = r.Title
            TempTitle = "SYSTEM:" & r.FileName
            TemplateID = r.ID
            DialogResult = DialogResult.OK
        End Sub
    End Class

End Class
