' Stand-in for RTFStand.spellchecker (outside library): a modeless spelling window. Setting
' DoingCheck to True checks the words of TextBox against the word list DictionaryFile (one word a
' line) and the user's CustomDictionaryFile; each unknown word is selected in the box and offered
' with suggestions to change, ignore or add. DoingCheck reads False again when the check is done.
Imports System.IO
Imports System.Text.RegularExpressions

Public Class spellchecker
    Inherits HelpedDialog

    Private Shared ReadOnly WordPattern As New Regex("\p{L}+(?:'\p{L}+)*")

    Public TextBox As TextBoxBase
    Public DictionaryFile As String = ""
    Public CustomDictionaryFile As String = ""
    ' True: stay open when a check ends, as more text will follow; False: close when it ends.
    Public WaitForMore As Boolean

    Friend txtWord As System.Windows.Forms.TextBox
    Friend txtChange As System.Windows.Forms.TextBox
    Friend WithEvents lstSuggestions As ListBox
    Friend lblStatus As Label
    Private ReadOnly mButtons As New List(Of Button)
    Private WithEvents mStarter As New Timer
    Private mDictionary As HashSet(Of String)
    Private mLoadedFiles As String
    Private ReadOnly mIgnoreAll As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly mChangeAll As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private mDoing As Boolean
    Private mWordStart As Integer
    Private mWord As String = ""

    Public Sub New()
        MyBase.New(420, 250)
        Me.Text = "Spelling"
        AddControl(Of Label)("lblWord", "Not in dictionary:", 10, 10, 120, 18)
        txtWord = AddControl(Of System.Windows.Forms.TextBox)("txtWord", "", 130, 8, 180, 20)
        txtWord.ReadOnly = True
        AddControl(Of Label)("lblChange", "Change to:", 10, 40, 120, 18)
        txtChange = AddControl(Of System.Windows.Forms.TextBox)("txtChange", "", 130, 38, 180, 20)
        AddControl(Of Label)("lblSuggestions", "Suggestions:", 10, 70, 120, 18)
        lstSuggestions = AddControl(Of ListBox)("lstSuggestions", "", 130, 68, 180, 140)
        lblStatus = AddControl(Of Label)("lblStatus", "", 10, 220, 300, 18)
        AddCheckButton("btnIgnore", "Ignore", 8, Sub() IgnoreWord())
        AddCheckButton("btnIgnoreAll", "Ignore All", 38, Sub() IgnoreWord(True))
        AddCheckButton("btnChange", "Change", 78, Sub() ChangeWord())
        AddCheckButton("btnChangeAll", "Change All", 108, Sub() ChangeWord(True))
        AddCheckButton("btnAdd", "Add", 148, AddressOf AddWord)
        Me.CancelButton = AddButton("btnClose", "Close", 325, 215)
        AddHandler CType(Me.CancelButton, Button).Click, Sub() Me.Close()
        mStarter.Interval = 50
        EnableButtons(False)
    End Sub

    Private Sub AddCheckButton(ByVal name As String, ByVal text As String, ByVal top As Integer, ByVal action As Action)
        Dim b As Button = AddButton(name, text, 325, top)
        AddHandler b.Click, Sub() action()
        mButtons.Add(b)
    End Sub

    ' Set True to start checking TextBox from its start; reads True until the check has ended.
    Public Property DoingCheck() As Boolean
        Get
            Return mDoing
        End Get
        Set(ByVal value As Boolean)
            mDoing = value AndAlso Not Me.IsDisposed
            If Not mDoing Then Exit Property
            mWordStart = 0
            mWord = ""
            ' The first word is looked for once messages are pumped, so a caller sees True first.
            mStarter.Start()
        End Set
    End Property

    Private Sub mStarter_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mStarter.Tick
        mStarter.Stop()
        If mDoing Then NextWord(0)
    End Sub

    ' The words of the dictionary and the custom dictionary (hunspell-style "/flags" and a leading
    ' count line are skipped too).
    Private Sub LoadDictionaries()
        If mDictionary IsNot Nothing AndAlso mLoadedFiles = DictionaryFile & "|" & CustomDictionaryFile Then Exit Sub
        mDictionary = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For Each f As String In New String() {DictionaryFile, CustomDictionaryFile}
            If f = "" OrElse Not File.Exists(f) Then Continue For
            For Each line As String In File.ReadAllLines(f)
                Dim w As String = line.Split("/"c)(0).Trim
                If w <> "" AndAlso Not IsNumeric(w) Then mDictionary.Add(w)
            Next
        Next
        mLoadedFiles = DictionaryFile & "|" & CustomDictionaryFile
    End Sub

    Public Function IsKnown(ByVal word As String) As Boolean
        LoadDictionaries()
        Return mDictionary.Contains(word) OrElse mIgnoreAll.Contains(word) OrElse (word.EndsWith("'s", StringComparison.OrdinalIgnoreCase) AndAlso mDictionary.Contains(word.Substring(0, word.Length - 2)))
    End Function

    ' Dictionary words within two edits of the word, closest first, in the word's capitalisation.
    Public Function Suggestions(ByVal word As String) As List(Of String)
        LoadDictionaries()
        Dim lower As String = word.ToLower
        Dim found As New List(Of KeyValuePair(Of Integer, String))
        For Each w As String In mDictionary
            If Math.Abs(w.Length - word.Length) > 2 Then Continue For
            Dim d As Integer = Distance(lower, w.ToLower)
            If d <= 2 Then found.Add(New KeyValuePair(Of Integer, String)(d, w))
        Next
        Dim result As New List(Of String)
        For Each p As KeyValuePair(Of Integer, String) In found.OrderBy(Function(x) x.Key).ThenBy(Function(x) x.Value).Take(10)
            Dim s As String = p.Value
            If Char.IsUpper(word(0)) AndAlso word.Length > 1 AndAlso word = word.ToUpper Then
                s = s.ToUpper
            ElseIf Char.IsUpper(word(0)) Then
                s = Char.ToUpper(s(0)) & s.Substring(1)
            End If
            If Not result.Contains(s) Then result.Add(s)
        Next
        Return result
    End Function

    ' Edit distance (insert, delete, substitute, swap of neighbours).
    Private Shared Function Distance(ByVal a As String, ByVal b As String) As Integer
        Dim d(a.Length, b.Length) As Integer
        For i As Integer = 0 To a.Length : d(i, 0) = i : Next
        For j As Integer = 0 To b.Length : d(0, j) = j : Next
        For i As Integer = 1 To a.Length
            For j As Integer = 1 To b.Length
                Dim cost As Integer = If(a(i - 1) = b(j - 1), 0, 1)
                d(i, j) = Math.Min(Math.Min(d(i - 1, j) + 1, d(i, j - 1) + 1), d(i - 1, j - 1) + cost)
                If i > 1 AndAlso j > 1 AndAlso a(i - 1) = b(j - 2) AndAlso a(i - 2) = b(j - 1) Then d(i, j) = Math.Min(d(i, j), d(i - 2, j - 2) + 1)
            Next
        Next
        Return d(a.Length, b.Length)
    End Function

    ' Moves to the next unknown word at or after position start (words to change all are changed
    ' on the way); ends the check when there is none.
    Private Sub NextWord(ByVal start As Integer)
        Dim m As Match = WordPattern.Match(TextBox.Text, Math.Min(start, TextBox.TextLength))
        Do While m.Success
            If mChangeAll.ContainsKey(m.Value) Then
                Replace(m.Index, m.Length, mChangeAll(m.Value))
                m = WordPattern.Match(TextBox.Text, m.Index + mChangeAll(m.Value).Length)
            ElseIf Not IsKnown(m.Value) Then
                mWordStart = m.Index
                mWord = m.Value
                TextBox.Select(m.Index, m.Length)
                TextBox.ScrollToCaret()
                txtWord.Text = mWord
                lstSuggestions.Items.Clear()
                lstSuggestions.Items.AddRange(Suggestions(mWord).ToArray)
                If lstSuggestions.Items.Count > 0 Then lstSuggestions.SelectedIndex = 0 Else txtChange.Text = mWord
                lblStatus.Text = ""
                EnableButtons(True)
                Exit Sub
            Else
                m = m.NextMatch
            End If
        Loop
        FinishCheck()
    End Sub

    Private Sub FinishCheck()
        mWord = ""
        txtWord.Text = ""
        txtChange.Text = ""
        lstSuggestions.Items.Clear()
        EnableButtons(False)
        lblStatus.Text = "The spelling check is complete."
        mDoing = False
        If Not WaitForMore Then
            MessageBox.Show(Me, lblStatus.Text, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End If
    End Sub

    Private Sub EnableButtons(ByVal enabled As Boolean)
        For Each b As Button In mButtons
            b.Enabled = enabled
        Next
    End Sub

    ' True when the word found is still in place (the box may have been edited meanwhile).
    Private Function WordInPlace() As Boolean
        Return mWord <> "" AndAlso mWordStart + mWord.Length <= TextBox.TextLength AndAlso TextBox.Text.Substring(mWordStart, mWord.Length) = mWord
    End Function

    Private Sub Replace(ByVal start As Integer, ByVal length As Integer, ByVal newText As String)
        TextBox.Select(start, length)
        TextBox.SelectedText = newText
    End Sub

    Public Sub IgnoreWord(Optional ByVal all As Boolean = False)
        If mWord = "" Then Exit Sub
        If all Then mIgnoreAll.Add(mWord)
        NextWord(mWordStart + mWord.Length)
    End Sub

    ' Puts the "Change to" text in place of the word (and, for all, of its later occurrences).
    Public Sub ChangeWord(Optional ByVal all As Boolean = False)
        If mWord = "" Then Exit Sub
        Dim newWord As String = txtChange.Text
        If all Then mChangeAll(mWord) = newWord
        If Not WordInPlace() Then
            NextWord(mWordStart)
            Exit Sub
        End If
        Replace(mWordStart, mWord.Length, newWord)
        NextWord(mWordStart + newWord.Length)
    End Sub

    ' Adds the word to the custom dictionary file (created when missing).
    Public Sub AddWord()
        If mWord = "" Then Exit Sub
        LoadDictionaries()
        mDictionary.Add(mWord)
        If CustomDictionaryFile <> "" Then File.AppendAllText(CustomDictionaryFile, mWord & Environment.NewLine)
        NextWord(mWordStart + mWord.Length)
    End Sub

    Private Sub lstSuggestions_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstSuggestions.SelectedIndexChanged
        If lstSuggestions.SelectedItem IsNot Nothing Then txtChange.Text = CStr(lstSuggestions.SelectedItem)
    End Sub

    Private Sub lstSuggestions_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstSuggestions.DoubleClick
        ChangeWord()
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        mStarter.Stop()
        mDoing = False
        MyBase.OnFormClosed(e)
    End Sub
End Class
