' Stand-in for AppBasic's Coolbar: a strip at the top of a window holding toolbar bands in rows (at
' most MaxVerticalBands rows, each BandHeight or the tallest band high). A band is dragged to another
' place by its grip (any spot of it that is not a button); band places and visibility are kept in
' the settings.
Public Class Coolbar
    Inherits UserControl

    ''' <summary>A button of one of the bands was clicked; bandIndex is that band's index in Bands.</summary>
    Public Event ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs, ByVal bandIndex As Integer)

    Private ReadOnly mBands As New CoolbarBandCollection
    Private mBandHeight As Integer
    Private mMaxVerticalBands As Integer = 1
    Private mDontDrawShadow As Boolean
    ''' <summary>Settings key prefix, known once LoadToolbarPositions ran; changes are saved only after that.</summary>
    Private mIdentity As String

    Public ReadOnly Property Bands As CoolbarBandCollection
        Get
            Return mBands
        End Get
    End Property

    Public Property Band1Image As Image
    Public Property Band2Image As Image
    Public Property Band3Image As Image

    ''' <summary>Height of one row of bands (at least the tallest band).</summary>
    Public Property BandHeight As Integer
        Get
            Return mBandHeight
        End Get
        Set(ByVal value As Integer)
            mBandHeight = value
            LayoutBands()
        End Set
    End Property

    Public Property MaxVerticalBands As Integer
        Get
            Return mMaxVerticalBands
        End Get
        Set(ByVal value As Integer)
            mMaxVerticalBands = value
            LayoutBands()
        End Set
    End Property

    ''' <summary>False draws an etched line under each row of bands.</summary>
    Public Property DontDrawShadow As Boolean
        Get
            Return mDontDrawShadow
        End Get
        Set(ByVal value As Boolean)
            mDontDrawShadow = value
            Invalidate()
        End Set
    End Property

    ''' <summary>Makes sure bands 0 to lastBand exist, each passing its button clicks on as ButtonClick.</summary>
    Public Sub AddBandEvents(ByVal lastBand As Integer)
        Do While mBands.Count <= lastBand
            Dim lobjBand As New CoolbarBand
            mBands.Add(lobjBand)
            Controls.Add(lobjBand)
            AddHandler lobjBand.ButtonClick, AddressOf OnBandButtonClick
            AddHandler lobjBand.SizeChanged, AddressOf OnBandSizeChanged
        Loop
        LayoutBands()
    End Sub

    Public Sub SetImageListForBand(ByVal band As Integer, ByVal images As ImageList)
        mBands(band).ImageList = images
    End Sub

    ''' <summary>Reads each band's visibility and place saved under identity; a band without a saved place goes to its InitialLocation.</summary>
    Public Sub LoadToolbarPositions(ByVal config As InitalXMLConfig, ByVal identity As String)
        mIdentity = Nothing
        For Each lobjBand As CoolbarBand In mBands
            lobjBand.Visible = CBool(config.GetValue(identity & lobjBand.Name & " Visible", lobjBand.Visible.ToString()))
            Dim lstrPlace() As String = config.GetValue(identity & lobjBand.Name & " Location", "").Split(","c)
            lobjBand.Position = If(lstrPlace.Length = 2, New Point(CInt(lstrPlace(0)), CInt(lstrPlace(1))), lobjBand.InitialLocation)
        Next
        mIdentity = identity
        LayoutBands()
    End Sub

    ''' <summary>Puts every band back at its InitialLocation.</summary>
    Public Sub ResetBandPositions()
        For Each lobjBand As CoolbarBand In mBands
            lobjBand.Position = lobjBand.InitialLocation
        Next
        LayoutBands()
        SavePositions()
    End Sub

    ''' <summary>Builds the right-click menu: one checked item per band that shows or hides it.</summary>
    Public Sub PopulateContextMenu()
        Dim lobjMenu As New ContextMenu
        For Each lobjBand As CoolbarBand In mBands
            Dim lobjItem As New MenuItem(If(TypeOf lobjBand.Tag Is String AndAlso CStr(lobjBand.Tag) <> "", CStr(lobjBand.Tag), lobjBand.Name), AddressOf OnBandMenuClick)
            lobjItem.Tag = lobjBand
            lobjMenu.MenuItems.Add(lobjItem)
            lobjBand.ContextMenu = lobjMenu
        Next
        AddHandler lobjMenu.Popup, AddressOf OnBandMenuPopup
        ContextMenu = lobjMenu
    End Sub

    Private Sub OnBandMenuPopup(ByVal sender As Object, ByVal e As EventArgs)
        For Each lobjItem As MenuItem In CType(sender, ContextMenu).MenuItems
            lobjItem.Checked = CType(lobjItem.Tag, CoolbarBand).Visible
        Next
    End Sub

    Private Sub OnBandMenuClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim lobjBand As CoolbarBand = CType(CType(sender, MenuItem).Tag, CoolbarBand)
        lobjBand.Visible = Not lobjBand.Visible
    End Sub

    Private Sub OnBandButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs)
        RaiseEvent ButtonClick(sender, e, mBands.IndexOf(CType(sender, CoolbarBand)))
    End Sub

    Private Sub OnBandSizeChanged(ByVal sender As Object, ByVal e As EventArgs)
        LayoutBands()
    End Sub

    ''' <summary>Called by a band when it is shown or hidden.</summary>
    Friend Sub BandShownChanged(ByVal band As CoolbarBand)
        LayoutBands()
        If mIdentity IsNot Nothing Then apphealth.SaveSetting(mIdentity & band.Name & " Visible", band.Visible.ToString())
    End Sub

    ''' <summary>Called by a band dragged by offset: every band keeps the place it has now, the dragged one moves (to the nearest row, or a new one).</summary>
    Friend Sub BandDragged(ByVal band As CoolbarBand, ByVal offset As Size)
        For Each lobjBand As CoolbarBand In mBands
            If lobjBand.Visible Then lobjBand.Position = lobjBand.Location
        Next
        Dim lintRowHeight As Integer = RowHeight()
        band.Position = New Point(band.Left + offset.Width, CInt(Math.Round((band.Top + offset.Height) / lintRowHeight)) * lintRowHeight)
        LayoutBands()
        SavePositions()
    End Sub

    Private Sub SavePositions()
        If mIdentity Is Nothing Then Exit Sub
        For Each lobjBand As CoolbarBand In mBands
            apphealth.SaveSetting(mIdentity & lobjBand.Name & " Location", lobjBand.Position.X & "," & lobjBand.Position.Y)
        Next
    End Sub

    Private Function RowHeight() As Integer
        Return Math.Max(Math.Max(mBandHeight, 1), mBands.Select(Function(b) b.Height).DefaultIfEmpty(0).Max())
    End Function

    ''' <summary>
    ''' Places the shown bands: bands with the same Position.Y share a row (rows in order of Y, empty
    ''' ones closed up, at most MaxVerticalBands), Position.X gives the place in the row, never over
    ''' the band before it.
    ''' </summary>
    Friend Sub LayoutBands()
        Dim lobjShown As List(Of CoolbarBand) = mBands.Where(Function(b) b.Visible).ToList()
        Dim lobjRowTops As List(Of Integer) = lobjShown.Select(Function(b) b.Position.Y).Distinct().OrderBy(Function(y) y).ToList()
        Dim lintLastRow As Integer = Math.Max(mMaxVerticalBands, 1) - 1
        Dim lintRowHeight As Integer = RowHeight()
        Dim lintTop As Integer = 0
        For Each lobjRow In lobjShown.GroupBy(Function(b) Math.Min(lobjRowTops.IndexOf(b.Position.Y), lintLastRow)).OrderBy(Function(r) r.Key)
            Dim lintLeft As Integer = 0
            For Each lobjBand As CoolbarBand In lobjRow.OrderBy(Function(b) b.Position.X)
                lobjBand.Location = New Point(Math.Max(lintLeft, lobjBand.Position.X), lintTop)
                lintLeft = lobjBand.Right + 2
            Next
            lintTop += lintRowHeight
        Next
        Height = lintTop
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If mDontDrawShadow Then Exit Sub
        For lintBottom As Integer = RowHeight() - 2 To Height - 1 Step RowHeight()
            ControlPaint.DrawBorder3D(e.Graphics, 0, lintBottom, Width, 2, Border3DStyle.Etched, Border3DSide.Top)
        Next
    End Sub

End Class

''' <summary>One band of a Coolbar: a toolbar that knows where it wants to sit.</summary>
Public Class CoolbarBand
    Inherits ToolBar

    Private mInitialLocation As Point
    Private mShown As Boolean = True
    Private mDragStart As Point?
    ''' <summary>Where the band wants to sit in the Coolbar (pixels): bands with the same Y share a row, X is the place in it.</summary>
    Friend Position As Point

    Friend Sub New()
        Dock = DockStyle.None
        AutoSize = True
        Appearance = ToolBarAppearance.Flat
        Divider = False
        Wrappable = False
        ShowToolTips = True
    End Sub

    ''' <summary>The band's default place in the Coolbar, in pixels; also where ResetBandPositions puts it.</summary>
    Public Property InitialLocation As Point
        Get
            Return mInitialLocation
        End Get
        Set(ByVal value As Point)
            mInitialLocation = value
            Position = value
            If TypeOf Parent Is Coolbar Then CType(Parent, Coolbar).LayoutBands()
        End Set
    End Property

    ''' <summary>Whether the band is shown (its own setting, whether or not the window is on screen yet).</summary>
    Public Shadows Property Visible As Boolean
        Get
            Return mShown
        End Get
        Set(ByVal value As Boolean)
            mShown = value
            MyBase.Visible = value
            If TypeOf Parent Is Coolbar Then CType(Parent, Coolbar).BandShownChanged(Me)
        End Set
    End Property

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If e.Button = MouseButtons.Left AndAlso Not Buttons.Cast(Of ToolBarButton).Any(Function(b) b.Style <> ToolBarButtonStyle.Separator AndAlso b.Rectangle.Contains(e.Location)) Then mDragStart = e.Location
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If mDragStart.HasValue AndAlso TypeOf Parent Is Coolbar AndAlso e.Location <> mDragStart.Value Then
            CType(Parent, Coolbar).BandDragged(Me, New Size(e.X - mDragStart.Value.X, e.Y - mDragStart.Value.Y))
        End If
        mDragStart = Nothing
    End Sub

End Class

''' <summary>The bands of a Coolbar, by index.</summary>
Public Class CoolbarBandCollection
    Inherits System.Collections.ObjectModel.Collection(Of CoolbarBand)
End Class
