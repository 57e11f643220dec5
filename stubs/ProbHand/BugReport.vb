' Stand-in for ProbHand.BugReport, the vendor's problem-report form. The original sent the report to
' the maker's server, which cannot be had: here the user describes the problem, sees the system
' details and the debug trail (BugFuncs.AddDebugComment), and saves the report to a file they choose.
Imports System.IO

Public Class BugReport
    Inherits Form

    Private ReadOnly _description As New TextBox
    Private ReadOnly _details As New TextBox
    Private _sysStartTime As Date = Date.Now

    Public Sub New()
        Text = "Problem Report"
        Size = New Size(560, 480)
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False
        ShowInTaskbar = False

        Dim prompt As New Label
        prompt.Text = "Describe the problem and what you were doing when it happened:"
        prompt.Dock = DockStyle.Top
        prompt.Height = 20

        _description.Multiline = True
        _description.AcceptsReturn = True
        _description.ScrollBars = ScrollBars.Vertical
        _description.Dock = DockStyle.Top
        _description.Height = 110

        Dim detailsLabel As New Label
        detailsLabel.Text = "Details that go with the report:"
        detailsLabel.Dock = DockStyle.Top
        detailsLabel.Height = 20

        _details.Multiline = True
        _details.ReadOnly = True
        _details.ScrollBars = ScrollBars.Both
        _details.WordWrap = False
        _details.Dock = DockStyle.Fill

        Dim buttons As New FlowLayoutPanel
        buttons.FlowDirection = FlowDirection.RightToLeft
        buttons.Dock = DockStyle.Bottom
        buttons.Height = 34
        Dim closeButton As New Button
        closeButton.Text = "Close"
        closeButton.DialogResult = DialogResult.Cancel
        Dim saveButton As New Button
        saveButton.Text = "Save Report..."
        saveButton.AutoSize = True
        AddHandler saveButton.Click, AddressOf OnSaveClick
        buttons.Controls.AddRange(New Control() {closeButton, saveButton})
        CancelButton = closeButton

        Controls.AddRange(New Control() {_details, detailsLabel, _description, prompt, buttons})
    End Sub

    ''' <summary>The window title.</summary>
    Public Property Caption() As String
        Get
            Return Text
        End Get
        Set(ByVal value As String)
            Text = value
        End Set
    End Property

    ''' <summary>When the program started (shown with the running time in the report).</summary>
    Public Property SysStartTime() As Date
        Get
            Return _sysStartTime
        End Get
        Set(ByVal value As Date)
            _sysStartTime = value
        End Set
    End Property

    Public Property FormIcon() As Icon
        Get
            Return Icon
        End Get
        Set(ByVal value As Icon)
            Icon = value
        End Set
    End Property

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        _details.Text = ReportDetails()
        ActiveControl = _description
    End Sub

    Private Function ReportDetails() As String
        Dim entry As Reflection.Assembly = Reflection.Assembly.GetEntryAssembly()
        Dim lines As New List(Of String)
        lines.Add("Program: " & If(entry Is Nothing, Application.ProductName, entry.GetName().Name & " " & entry.GetName().Version.ToString))
        lines.Add("Report time: " & Date.Now.ToString("yyyy-MM-dd HH:mm:ss"))
        lines.Add("Started: " & _sysStartTime.ToString("yyyy-MM-dd HH:mm:ss") & " (running " & (Date.Now - _sysStartTime).ToString("d\.hh\:mm\:ss") & ")")
        lines.Add("System: " & Environment.OSVersion.ToString & ", runtime " & Environment.Version.ToString)
        lines.Add("")
        lines.Add("Recent steps:")
        lines.Add(GetDebugComments())
        Return String.Join(Environment.NewLine, lines)
    End Function

    Private Sub OnSaveClick(ByVal sender As Object, ByVal e As EventArgs)
        Using dialog As New SaveFileDialog
            dialog.Title = Text
            dialog.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
            dialog.FileName = "ProblemReport.txt"
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            File.WriteAllText(dialog.FileName, "Problem:" & Environment.NewLine & _description.Text & Environment.NewLine & Environment.NewLine & ReportDetails())
        End Using
        DialogResult = DialogResult.OK
    End Sub
End Class
