' Stand-in for the interfaces of Microsoft's mshtml COM interop (the Internet Explorer document
' model). Only the members IdeasPad calls; the objects behind them are the plain page model in
' HTMLDocument.vb, filled by the WinOnly.WebOCHostCtrl stand-in.

''' <summary>The document: its forms.</summary>
Public Interface IHTMLDocument2
    ReadOnly Property forms() As IHTMLElementCollection
End Interface

''' <summary>An element whose markup can be read (the document body).</summary>
Public Interface IHTMLElement
    ReadOnly Property innerHTML() As String
End Interface

''' <summary>A list of elements, read by position.</summary>
Public Interface IHTMLElementCollection
    ReadOnly Property length() As Integer
    Function item(Optional ByVal name As Object = Nothing, Optional ByVal index As Object = Nothing) As Object
End Interface

''' <summary>A form: its fields by position.</summary>
Public Interface IHTMLFormElement
    ReadOnly Property length() As Integer
    Function elements(ByVal index As Integer) As Object
End Interface
