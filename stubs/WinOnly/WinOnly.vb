' Stand-in for the module WinOnly.WinOnly, the vendor's Windows-only window helpers (on Windows
' they call user32). Here the same work is done with what Windows Forms offers.

Public Module WinOnly

    Private _lockedControl As Control

    ''' <summary>Keeps the form above all other windows, or not.</summary>
    Public Sub AlwaysOnTop(ByVal form As Form, ByVal onTop As Boolean)
        form.TopMost = onTop
    End Sub

    ''' <summary>A square picture of the given size filled with the colour (a colour swatch).</summary>
    Public Function CreateGraphic(ByVal color As Color, ByVal size As Integer) As Image
        Dim picture As New Bitmap(size, size)
        Using g As Graphics = Graphics.FromImage(picture)
            g.Clear(Drawing.Color.Transparent)
            Using brush As New SolidBrush(color)
                g.FillRectangle(brush, 2, 2, size - 4, size - 4)
            End Using
            g.DrawRectangle(Pens.Black, 2, 2, size - 5, size - 5)
        End Using
        Return picture
    End Function

    ''' <summary>
    ''' Holds back the layout of the window with that handle until it is called with IntPtr.Zero.
    ''' Like the Windows call, locks do not nest: only one window is held at a time, and a second
    ''' lock fails (returns False) until the first is released.
    ''' </summary>
    Public Function LockWindowUpdate(ByVal hWnd As IntPtr) As Boolean
        If hWnd = IntPtr.Zero Then
            If _lockedControl Is Nothing Then Return False
            If Not _lockedControl.IsDisposed Then _lockedControl.ResumeLayout(True)
            _lockedControl = Nothing
            Return True
        End If
        If _lockedControl IsNot Nothing Then Return False
        _lockedControl = Control.FromHandle(hWnd)
        If _lockedControl Is Nothing Then Return False
        _lockedControl.SuspendLayout()
        Return True
    End Function

    ''' <summary>Lets messages run until the browser host has finished loading its page (at most 30 seconds).</summary>
    Public Sub WaitForBrowser(ByVal browser As WebOCHostCtrl)
        Dim limit As Date = Date.Now.AddSeconds(30)
        Do While browser.Busy AndAlso Date.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub
End Module
