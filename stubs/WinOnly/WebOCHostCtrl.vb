' Stand-in for WinOnly.WebOCHostCtrl, the vendor's host of the Internet Explorer browser control.
' The browser (a renderer) is not rebuilt: this control loads the HTML it is navigated to (a local
' file), shows it plainly - its text, and its form fields as edit boxes the user can type in - and
' exposes the page through the mshtml stand-in (HtmlDocument), whose field objects are bound to
' those boxes.
Imports System.Drawing.Printing
Imports System.IO

Public Class WebOCHostCtrl
    Inherits UserControl

    ''' <summary>Browser-like text sizes: 0 = smallest ... 4 = largest, 2 = medium.</summary>
    Private Shared ReadOnly FontSizes As Single() = {7.0F, 8.0F, 9.75F, 12.0F, 14.0F}

    Private _document As mshtml.HTMLDocument
    Private ReadOnly _page As FlowLayoutPanel
    Private _fontSize As Integer = 2
    Private _lastBox As TextBoxBase
    Private _busy As Boolean
    Private _browserContextMenu As Boolean = True
    Private _printLines As Queue(Of String)
    Private _url As String = "about:blank"

    ''' <summary>Raised once a page has been loaded and shown.</summary>
    Public Event DocumentComplete(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub New()
        _page = New FlowLayoutPanel
        _page.AutoScroll = True
        _page.Dock = DockStyle.Fill
        _page.Padding = New Padding(6)
        BackColor = SystemColors.Window
        Controls.Add(_page)
        AddHandler _page.Resize, AddressOf OnPageResize
        _document = New mshtml.HTMLDocument("")
    End Sub

    ''' <summary>The loaded page (an mshtml.HTMLDocument, also an IHTMLDocument2).</summary>
    Public ReadOnly Property HtmlDocument() As mshtml.HTMLDocument
        Get
            Return _document
        End Get
    End Property

    ''' <summary>True from the start of a load until DocumentComplete has been raised.</summary>
    Friend ReadOnly Property Busy() As Boolean
        Get
            Return _busy
        End Get
    End Property

    ''' <summary>Loads a local file (a path or a file: URL).</summary>
    Public Sub Navigate(ByVal url As String)
        _url = url
        Dim path As String = url
        If path.StartsWith("file:", StringComparison.OrdinalIgnoreCase) Then path = New Uri(path).LocalPath
        If Not File.Exists(path) Then path = path.Replace("\"c, IO.Path.DirectorySeparatorChar)
        If File.Exists(path) Then
            LoadPage(File.ReadAllText(path))
        Else
            LoadPage("<html><body>" & System.Net.WebUtility.HtmlEncode(url) & "<br>The page cannot be displayed.</body></html>")
        End If
    End Sub

    Private Sub LoadPage(ByVal html As String)
        _busy = True
        _document.Load(html)
        ShowPage()
        If IsHandleCreated Then
            BeginInvoke(New MethodInvoker(AddressOf OnLoaded))
        Else
            OnLoaded()
        End If
    End Sub

    Private Sub OnLoaded()
        _busy = False
        If IsDisposed Then Exit Sub
        RaiseEvent DocumentComplete(Me, EventArgs.Empty)
    End Sub

    ''' <summary>Shows the loaded page: text as labels, fields as edit boxes bound to their elements.</summary>
    Private Sub ShowPage()
        _page.SuspendLayout()
        For Each c As Control In _page.Controls.Cast(Of Control).ToList
            c.Dispose()
        Next
        _lastBox = Nothing
        Dim lastControl As Control = Nothing
        For Each part As Object In _document.Parts
            If TypeOf part Is String Then
                Dim lines As String() = CStr(part).Split(ControlChars.Lf)
                For i As Integer = 0 To lines.Length - 1
                    If i > 0 AndAlso lastControl IsNot Nothing Then _page.SetFlowBreak(lastControl, True)
                    If lines(i).Trim <> "" Then
                        Dim label As New Label
                        label.AutoSize = True
                        label.Text = lines(i).Trim
                        label.UseMnemonic = False
                        label.Margin = New Padding(0, 5, 0, 3)
                        label.MaximumSize = New Size(TextWidth, 0)
                        _page.Controls.Add(label)
                        lastControl = label
                    End If
                Next
            Else
                Dim field As mshtml.HTMLInputElement = DirectCast(part, mshtml.HTMLInputElement)
                Dim box As Control = CreateFieldBox(field)
                If box IsNot Nothing Then
                    field.Box = box
                    _page.Controls.Add(box)
                    lastControl = box
                End If
            End If
        Next
        ' Without the browser's own menu, a right-click on the page or its boxes shows the host's menu.
        If Not _browserContextMenu Then
            _page.ContextMenu = ContextMenu
            For Each c As Control In _page.Controls
                c.ContextMenu = If(ContextMenu, New ContextMenu)
            Next
        End If
        ApplyFontSize()
        _page.ResumeLayout()
    End Sub

    ''' <summary>The width a line of text may take before it wraps.</summary>
    Private ReadOnly Property TextWidth() As Integer
        Get
            Return Math.Max(100, _page.ClientSize.Width - 40)
        End Get
    End Property

    Private Sub OnPageResize(ByVal sender As Object, ByVal e As EventArgs)
        For Each label As Label In _page.Controls.OfType(Of Label)()
            label.MaximumSize = New Size(TextWidth, 0)
        Next
    End Sub

    Private Function CreateFieldBox(ByVal field As mshtml.HTMLInputElement) As Control
        Select Case field.type
            Case "text", "password", "textarea", "email", "number", "tel", "url", "date", "search"
                Dim box As New TextBox
                box.Width = 200
                If field.type = "password" Then box.UseSystemPasswordChar = True
                If field.type = "textarea" Then
                    box.Multiline = True
                    box.AcceptsReturn = True
                    box.ScrollBars = ScrollBars.Vertical
                    Dim cols As Integer = CInt(Val(mshtml.HTMLInputElement.GetAttribute(field.Attributes, "cols")))
                    Dim rows As Integer = CInt(Val(mshtml.HTMLInputElement.GetAttribute(field.Attributes, "rows")))
                    box.Size = New Size(If(cols > 0, cols * 8, 400), If(rows > 0, rows * 16 + 6, 80))
                Else
                    Dim size As Integer = CInt(Val(mshtml.HTMLInputElement.GetAttribute(field.Attributes, "size")))
                    If size > 0 Then box.Width = Math.Min(size * 8 + 8, 600)
                End If
                AddHandler box.Enter, Sub(s As Object, ev As EventArgs) _lastBox = DirectCast(s, TextBoxBase)
                Return box
            Case "select-one", "select-multiple"
                Dim combo As New ComboBox
                combo.Width = 200
                combo.Items.AddRange(field.OptionTexts.ToArray)
                Return combo
        End Select
        Return Nothing
    End Function

    Private Sub ApplyFontSize()
        _page.Font = New Font(Font.FontFamily, FontSizes(_fontSize))
    End Sub

    ''' <summary>Whether the page's edit boxes have their own context menu; when False, the host's ContextMenu shows on the page.</summary>
    Public Property BrowserContextMenu() As Boolean
        Get
            Return _browserContextMenu
        End Get
        Set(ByVal value As Boolean)
            _browserContextMenu = value
        End Set
    End Property

    ''' <summary>The edit box that has (or last had) the focus.</summary>
    Private ReadOnly Property CurrentBox() As TextBoxBase
        Get
            If _lastBox IsNot Nothing AndAlso _lastBox.IsDisposed Then _lastBox = Nothing
            Return _lastBox
        End Get
    End Property

    Public ReadOnly Property IsCutEnabled() As Boolean
        Get
            Return CurrentBox IsNot Nothing AndAlso Not CurrentBox.ReadOnly AndAlso CurrentBox.SelectionLength > 0
        End Get
    End Property

    Public ReadOnly Property IsCopyEnabled() As Boolean
        Get
            Return CurrentBox IsNot Nothing AndAlso CurrentBox.SelectionLength > 0
        End Get
    End Property

    Public ReadOnly Property IsPasteEnabled() As Boolean
        Get
            Return CurrentBox IsNot Nothing AndAlso Not CurrentBox.ReadOnly AndAlso Clipboard.ContainsText
        End Get
    End Property

    Public Sub Cut()
        If CurrentBox IsNot Nothing Then CurrentBox.Cut()
    End Sub

    Public Sub Copy()
        If CurrentBox IsNot Nothing Then CurrentBox.Copy()
    End Sub

    Public Sub Paste()
        If CurrentBox IsNot Nothing Then CurrentBox.Paste()
    End Sub

    Public Sub SelectAll()
        If CurrentBox IsNot Nothing Then
            CurrentBox.Focus()
            CurrentBox.SelectAll()
        End If
    End Sub

    Public Function GetFontSize() As Integer
        Return _fontSize
    End Function

    Public Sub SetFontSize(ByVal size As Integer)
        _fontSize = Math.Max(0, Math.Min(FontSizes.Length - 1, size))
        ApplyFontSize()
    End Sub

    Public Sub IncreaseFontSize()
        SetFontSize(_fontSize + 1)
    End Sub

    Public Sub DecreaseFontSize()
        SetFontSize(_fontSize - 1)
    End Sub

    ''' <summary>Shows the page's markup, with the fields' current values, in a window.</summary>
    Public Sub ViewSource()
        Dim viewer As New Form
        Dim box As New TextBox
        box.Multiline = True
        box.ReadOnly = True
        box.ScrollBars = ScrollBars.Both
        box.WordWrap = False
        box.Dock = DockStyle.Fill
        box.Font = New Font(FontFamily.GenericMonospace, 9)
        box.Text = _document.Html().Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        viewer.Text = _url
        viewer.Size = New Size(640, 480)
        viewer.Controls.Add(box)
        AddHandler viewer.Shown, Sub(sender As Object, e As EventArgs) box.Select(0, 0)
        viewer.Show(FindForm())
    End Sub

    ''' <summary>
    ''' Prints the page as text (fields shown as "[value]") after the print dialog. The print
    ''' template file of the original browser is not used.
    ''' </summary>
    Public Sub PrintFormatted(ByVal templateFile As String)
        Using doc As New PrintDocument
            AddHandler doc.BeginPrint, AddressOf OnBeginPrint
            AddHandler doc.PrintPage, AddressOf OnPrintPage
            Using dialog As New PrintDialog
                dialog.Document = doc
                dialog.UseEXDialog = True
                If dialog.ShowDialog(FindForm()) = DialogResult.OK Then doc.Print()
            End Using
        End Using
    End Sub

    Private Sub OnBeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        Dim text As New System.Text.StringBuilder
        For Each part As Object In _document.Parts
            If TypeOf part Is String Then
                text.Append(part)
            ElseIf DirectCast(part, mshtml.HTMLInputElement).type <> "hidden" Then
                text.Append(" [").Append(DirectCast(part, mshtml.HTMLInputElement).value).Append("] ")
            End If
        Next
        _printLines = New Queue(Of String)(text.ToString.Replace(vbCr, "").Split(ControlChars.Lf))
    End Sub

    Private Sub OnPrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim font As Font = _page.Font
        Dim area As RectangleF = e.MarginBounds
        Dim y As Single = area.Top
        Do While _printLines.Count > 0
            Dim line As String = _printLines.Peek.Trim
            Dim height As Single = e.Graphics.MeasureString(If(line = "", " ", line), font, CInt(area.Width)).Height
            If y + height > area.Bottom AndAlso y > area.Top Then Exit Do
            ' The box reaches the foot of the page: libgdiplus draws nothing in a box just the line's height.
            e.Graphics.DrawString(line, font, Brushes.Black, New RectangleF(area.Left, y, area.Width, area.Bottom - y))
            y += height
            _printLines.Dequeue()
        Loop
        e.HasMorePages = _printLines.Count > 0
    End Sub
End Class
