' Stand-in for ProbHand.BugFuncs, the vendor's problem-handling helpers: a trail of what the
' program did last, kept in memory for the problem report (BugReport).

Public Module BugFuncs

    Private Const MaxComments As Integer = 500
    Private ReadOnly _comments As New Queue(Of String)
    Private _lastComment As String

    ''' <summary>Notes a step of the program (with the time) in the debug trail; the oldest notes drop off.</summary>
    Public Sub AddDebugComment(ByVal comment As Object)
        SyncLock _comments
            ' A step repeated at once (e.g. every background paint) is not noted again.
            Dim text As String = CStr(comment)
            If text = _lastComment Then Exit Sub
            _lastComment = text
            _comments.Enqueue(Date.Now.ToString("HH:mm:ss.fff") & " " & text)
            If _comments.Count > MaxComments Then _comments.Dequeue()
        End SyncLock
    End Sub

    ''' <summary>The debug trail, oldest first, one note a line.</summary>
    Friend Function GetDebugComments() As String
        SyncLock _comments
            Return String.Join(Environment.NewLine, _comments)
        End SyncLock
    End Function
End Module
