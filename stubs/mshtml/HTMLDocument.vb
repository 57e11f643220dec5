' Stand-in for mshtml's HTMLDocument (the Internet Explorer document object), which is not rebuilt:
' a plain page model. The HTML is read with simple patterns: its text, its forms and their fields
' (<input>, <textarea>, <select>). Field values live in the element objects, and the markup read
' back (body.innerHTML) carries the current values.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Runtime.CompilerServices

<Assembly: InternalsVisibleTo("WinOnly")>

''' <summary>
''' Unlike mshtml's full DOM, this builds a flat page model with regular expressions. Load splits
''' the markup into Parts (text and fields) and files each field under the form opened last. Html
''' rebuilds the markup by putting each field's current markup in place of its recorded Start and
''' Length. A field keeps its own value until a host box is attached, and after that the value is
''' read from and written to the box.
''' </summary>
Public Class HTMLDocument
    Implements IHTMLDocument2

    Private Shared ReadOnly TokenPattern As New Regex( _
        "<!--.*?-->|<(script|style|head)\b.*?</\1\s*>|<(textarea|select)\b([^>]*)>(.*?)</\2\s*>|<input\b([^>]*)>|<(/?)(\w+)[^>]*>", _
        RegexOptions.IgnoreCase Or RegexOptions.Singleline)
    Private Shared ReadOnly BreakTags As String() = {"br", "p", "div", "tr", "li", "ul", "ol", "table", "h1", "h2", "h3", "h4", "h5", "h6", "hr", "form", "fieldset", "blockquote", "pre", "dt", "dd"}

    Private _html As String = ""
    Private _forms As New List(Of HTMLFormElement)
    Private _fields As New List(Of HTMLInputElement)

    ''' <summary>The page in reading order: text (String, vbLf = line break) and fields (HTMLInputElement).</summary>
    Friend Parts As New List(Of Object)

    Friend Sub New(ByVal html As String)
        Load(html)
    End Sub

    Public ReadOnly Property forms() As IHTMLElementCollection Implements IHTMLDocument2.forms
        Get
            Return New HTMLElementCollection(_forms)
        End Get
    End Property

    Public ReadOnly Property body() As IHTMLElement
        Get
            Return New HTMLBodyElement(Me)
        End Get
    End Property

    Friend Sub Load(ByVal html As String)
        _html = If(html, "")
        _forms.Clear()
        _fields.Clear()
        Parts.Clear()
        Dim form As HTMLFormElement = Nothing
        Dim last As Integer = 0
        For Each m As Match In TokenPattern.Matches(_html)
            AddText(_html.Substring(last, m.Index - last))
            last = m.Index + m.Length
            If m.Groups(2).Success Then
                Dim tag As String = m.Groups(2).Value.ToLower
                Dim field As New HTMLInputElement(tag, m.Groups(3).Value, m.Groups(4).Value, m.Index, m.Length)
                AddField(field, form)
            ElseIf m.Groups(5).Success Then
                AddField(New HTMLInputElement("input", m.Groups(5).Value, "", m.Index, m.Length), form)
            ElseIf m.Groups(7).Success Then
                Dim tag As String = m.Groups(7).Value.ToLower
                If tag = "form" Then
                    If m.Groups(6).Value = "" Then
                        form = New HTMLFormElement
                        _forms.Add(form)
                    Else
                        form = Nothing
                    End If
                End If
                If Array.IndexOf(BreakTags, tag) >= 0 Then
                    Parts.Add(vbLf)
                ElseIf tag = "td" OrElse tag = "th" Then
                    Parts.Add(" ")
                End If
            End If
        Next
        AddText(_html.Substring(last))
    End Sub

    Private Sub AddText(ByVal text As String)
        text = Regex.Replace(System.Net.WebUtility.HtmlDecode(text).Replace(ChrW(160), " "c), "\s+", " ")
        If text.Trim <> "" Then Parts.Add(text)
    End Sub

    Private Sub AddField(ByVal field As HTMLInputElement, ByVal form As HTMLFormElement)
        _fields.Add(field)
        Parts.Add(field)
        If form IsNot Nothing Then form.Fields.Add(field)
    End Sub

    ''' <summary>The whole page's markup, each field written with its current value.</summary>
    Friend Function Html() As String
        Dim sb As New StringBuilder
        Dim last As Integer = 0
        For Each field As HTMLInputElement In _fields
            sb.Append(_html, last, field.Start - last)
            sb.Append(field.ToHtml())
            last = field.Start + field.Length
        Next
        sb.Append(_html, last, _html.Length - last)
        Return sb.ToString
    End Function

    Private Shared ReadOnly BodyPattern As New Regex("(<body\b[^>]*>)(.*)(</body\s*>)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)

    Friend ReadOnly Property BodyHtml() As String
        Get
            Dim page As String = Html()
            Dim m As Match = BodyPattern.Match(page)
            Return If(m.Success, m.Groups(2).Value, page)
        End Get
    End Property
End Class

''' <summary>The document body: its markup, with the fields' current values.</summary>
Public Class HTMLBodyElement
    Implements IHTMLElement

    Private ReadOnly _document As HTMLDocument

    Friend Sub New(ByVal document As HTMLDocument)
        _document = document
    End Sub

    Public ReadOnly Property innerHTML() As String Implements IHTMLElement.innerHTML
        Get
            Return _document.BodyHtml
        End Get
    End Property
End Class

''' <summary>A list of forms (document.forms), read by position.</summary>
Public Class HTMLElementCollection
    Implements IHTMLElementCollection

    Private ReadOnly _items As IList

    Friend Sub New(ByVal items As IList)
        _items = items
    End Sub

    Public ReadOnly Property length() As Integer Implements IHTMLElementCollection.length
        Get
            Return _items.Count
        End Get
    End Property

    ''' <summary>The item at position name (index is not used), or Nothing past the end.</summary>
    Public Function item(Optional ByVal name As Object = Nothing, Optional ByVal index As Object = Nothing) As Object Implements IHTMLElementCollection.item
        ' A name is only ever taken as a position. A string such as a form's name throws on CInt
        ' here, whereas mshtml's item looks the element up by its name or id.
        Dim i As Integer = If(name Is Nothing, 0, CInt(name))
        If i < 0 OrElse i >= _items.Count Then Return Nothing
        Return _items(i)
    End Function
End Class

''' <summary>A form and its fields.</summary>
Public Class HTMLFormElement
    Implements IHTMLFormElement

    Friend Fields As New List(Of HTMLInputElement)

    Public ReadOnly Property length() As Integer Implements IHTMLFormElement.length
        Get
            Return Fields.Count
        End Get
    End Property

    Public Function elements(ByVal index As Integer) As Object Implements IHTMLFormElement.elements
        If index < 0 OrElse index >= Fields.Count Then Return Nothing
        Return Fields(index)
    End Function
End Class

''' <summary>A form field (&lt;input&gt;, &lt;textarea&gt; or &lt;select&gt;): name, type and value.</summary>
Public Class HTMLInputElement
    Private Shared ReadOnly AttributePattern As String = "\s{0}\s*=\s*(?:""([^""]*)""|'([^']*)'|([^\s>]+))"
    Private Shared ReadOnly OptionPattern As New Regex("<option\b([^>]*)>([^<]*)", RegexOptions.IgnoreCase)

    Friend TagName As String
    Friend Attributes As String
    Friend Start As Integer
    Friend Length As Integer
    Private _box As Control
    ''' <summary>For a select: the option values and their shown texts.</summary>
    Friend OptionValues As New List(Of String)
    Friend OptionTexts As New List(Of String)

    Private _value As String

    Friend Sub New(ByVal tag As String, ByVal attributeText As String, ByVal inner As String, ByVal startAt As Integer, ByVal len As Integer)
        TagName = tag
        Attributes = attributeText
        Start = startAt
        Length = len
        name = GetAttribute(attributeText, "name")
        Select Case tag
            Case "textarea"
                type = "textarea"
                _value = System.Net.WebUtility.HtmlDecode(inner)
            Case "select"
                type = If(Regex.IsMatch(attributeText, "\bmultiple\b", RegexOptions.IgnoreCase), "select-multiple", "select-one")
                _value = Nothing
                For Each m As Match In OptionPattern.Matches(inner)
                    Dim text As String = System.Net.WebUtility.HtmlDecode(m.Groups(2).Value).Trim
                    Dim optionValue As String = GetAttribute("<" & m.Groups(1).Value, "value")
                    If optionValue Is Nothing Then optionValue = text
                    OptionValues.Add(optionValue)
                    OptionTexts.Add(text)
                    ' The last option marked selected wins, and if none is marked the first option
                    ' is taken, for a multiple select too. In mshtml, a multiple select's value is
                    ' the first selected option, or an empty string when none is selected.
                    If _value Is Nothing OrElse Regex.IsMatch(m.Groups(1).Value, "\bselected\b", RegexOptions.IgnoreCase) Then _value = optionValue
                Next
                If _value Is Nothing Then _value = ""
            Case Else
                type = If(GetAttribute(attributeText, "type"), "text").ToLower
                _value = If(GetAttribute(attributeText, "value"), "")
        End Select
    End Sub

    Public Property name() As String
    Public Property type() As String

    ''' <summary>For a select, the value of the option shown, or the text typed.</summary>
    Public Property value() As String
        Get
            If _box Is Nothing Then Return _value
            Dim i As Integer = OptionTexts.IndexOf(_box.Text)
            Return If(i >= 0, OptionValues(i), _box.Text)
        End Get
        Set(ByVal v As String)
            _value = If(v, "")
            If _box Is Nothing Then Exit Property
            Dim i As Integer = OptionValues.IndexOf(_value)
            _box.Text = If(i >= 0, OptionTexts(i), _value)
        End Set
    End Property

    ''' <summary>The host's edit box showing this field; from then on the value is read from and written to it.</summary>
    Friend Property Box() As Control
        Get
            Return _box
        End Get
        Set(ByVal control As Control)
            Dim v As String = value
            _box = control
            value = v
        End Set
    End Property

    ''' <summary>The value of an attribute in a tag's text, or Nothing when it has none.</summary>
    Friend Shared Function GetAttribute(ByVal tagText As String, ByVal attributeName As String) As String
        Dim m As Match = Regex.Match(tagText, String.Format(AttributePattern, attributeName), RegexOptions.IgnoreCase)
        If Not m.Success Then Return Nothing
        Return System.Net.WebUtility.HtmlDecode(m.Groups(1).Value & m.Groups(2).Value & m.Groups(3).Value)
    End Function

    ''' <summary>The field's markup with its current value.</summary>
    Friend Function ToHtml() As String
        Dim encoded As String = System.Net.WebUtility.HtmlEncode(value)
        Select Case TagName
            Case "textarea"
                Return "<textarea" & Attributes & ">" & encoded & "</textarea>"
            Case "select"
                Dim sb As New StringBuilder("<select" & Attributes & ">")
                For i As Integer = 0 To OptionValues.Count - 1
                    sb.Append("<option value=""" & System.Net.WebUtility.HtmlEncode(OptionValues(i)) & """" & If(OptionValues(i) = value, " selected", "") & ">" & System.Net.WebUtility.HtmlEncode(OptionTexts(i)) & "</option>")
                Next
                Return sb.Append("</select>").ToString
            Case Else
                Dim attributeText As String = Regex.Replace(Attributes, String.Format(AttributePattern, "value"), "", RegexOptions.IgnoreCase).TrimEnd("/"c, " "c)
                Return "<input" & attributeText & " value=""" & encoded & """>"
        End Select
    End Function
End Class
