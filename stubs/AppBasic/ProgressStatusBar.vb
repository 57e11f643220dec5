' Stand-in for AppBasic's ProgressStatusBar and ProgressPanel: a status bar whose owner-drawn
' ProgressPanel panels show a progress bar.
Public Class ProgressStatusBar
    Inherits StatusBar

    Protected Overrides Sub OnDrawItem(ByVal sbdievent As StatusBarDrawItemEventArgs)
        If TypeOf sbdievent.Panel Is ProgressPanel Then CType(sbdievent.Panel, ProgressPanel).DrawBar(sbdievent.Graphics, sbdievent.Bounds)
        MyBase.OnDrawItem(sbdievent)
    End Sub

End Class

''' <summary>A status bar panel showing Value between Minimum and Maximum as a bar in ForeColor (set Style to OwnerDraw).</summary>
Public Class ProgressPanel
    Inherits StatusBarPanel

    Private mMinimum As Integer
    Private mMaximum As Integer = 100
    Private mValue As Integer
    Private mForeColor As Color = SystemColors.Highlight

    Public Property ForeColor As Color
        Get
            Return mForeColor
        End Get
        Set(ByVal value As Color)
            mForeColor = value
            Repaint()
        End Set
    End Property

    Public Property Minimum As Integer
        Get
            Return mMinimum
        End Get
        Set(ByVal value As Integer)
            mMinimum = value
            Repaint()
        End Set
    End Property

    Public Property Maximum As Integer
        Get
            Return mMaximum
        End Get
        Set(ByVal value As Integer)
            mMaximum = value
            Repaint()
        End Set
    End Property

    Public Property Value As Integer
        Get
            Return mValue
        End Get
        Set(ByVal value As Integer)
            Dim lintOldPercent As Integer = Percent()
            mValue = value
            If Percent() <> lintOldPercent Then Repaint()
        End Set
    End Property

    Public Sub Increment(ByVal amount As Integer)
        Value = mValue + amount
    End Sub

    ''' <summary>How much of the bar is full, 0 to 100 (Value is kept as given, even outside the range).</summary>
    Private Function Percent() As Integer
        If mMaximum <= mMinimum Then Return 0
        Return CInt(Math.Max(0, Math.Min(100, (mValue - mMinimum) * 100L \ (mMaximum - mMinimum))))
    End Function

    ''' <summary>Redraws the status bar at once, so progress shows while the caller is still busy.</summary>
    Private Sub Repaint()
        If Parent Is Nothing Then Exit Sub
        Parent.Invalidate()
        Parent.Update()
    End Sub

    Friend Sub DrawBar(ByVal g As Graphics, ByVal bounds As Rectangle)
        Using lobjBrush As New SolidBrush(mForeColor)
            g.FillRectangle(lobjBrush, bounds.X, bounds.Y, bounds.Width * Percent() \ 100, bounds.Height)
        End Using
    End Sub

End Class
