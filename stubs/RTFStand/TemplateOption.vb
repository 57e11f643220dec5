' Stand-in for RTFStand.TemplateOption (outside library): asks where a chosen template goes - a new
' root topic, a new sub-topic, over or merged into the selected topic, or rapid entry.
Public Class TemplateOption
    Inherits HelpedDialog

    Private ReadOnly mOptions As New List(Of RadioButton)

    ' "ROOT", "SUB", "OVERWRITE", "MERGE" or "RAPID": the option checked when the dialog closed.
    Public ReadOnly Property Choice() As String
        Get
            For Each r As RadioButton In mOptions
                If r.Checked Then Return CStr(r.Tag)
            Next
            Return ""
        End Get
    End Property

    Public Sub New()
        MyBase.New(340, 210)
        Me.Text = "Template"
        AddControl(Of Label)("lblPrompt", "Use the template to:", 10, 10, 320, 18)
        AddOption("optRoot", "ROOT", "Create a new root topic", 35)
        AddOption("optSub", "SUB", "Create a new sub-topic of the selected topic", 60)
        AddOption("optOverwrite", "OVERWRITE", "Overwrite the selected topic", 85)
        AddOption("optMerge", "MERGE", "Merge into the selected topic", 110)
        AddOption("optRapid", "RAPID", "Rapid entry of several topics", 135)
        mOptions(0).Checked = True
        AddOkCancel()
    End Sub

    Private Sub AddOption(ByVal name As String, ByVal tag As String, ByVal text As String, ByVal top As Integer)
        Dim r As RadioButton = AddControl(Of RadioButton)(name, text, 20, top, 310, 22)
        r.Tag = tag
        mOptions.Add(r)
    End Sub
End Class
