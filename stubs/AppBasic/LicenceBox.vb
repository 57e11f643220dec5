' Stand-in for AppBasic's LicenceBox: shows the program's licence text (from AppBasic.resx, with the
' product name filled in and LicenseSectionSkip left out) and prints it with the page settings given.
Public Class LicenceBox
    Inherits Form

    Private ReadOnly mLicence As New TextBox
    Private ReadOnly mPageSetup As New Button
    Private ReadOnly mPrint As New Button
    Private ReadOnly mOK As New Button
    Private mPageSettings As Printing.PageSettings
    Private mPrintedUpTo As Integer

    ''' <summary>Text taken out of the licence before it is shown (e.g. a clause that does not apply to this edition).</summary>
    Public Property LicenseSectionSkip As String = ""
    ''' <summary>The product name put into the licence text.</summary>
    Public Property ProdName As String = ""

    Public Sub New()
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False
        ShowInTaskbar = False
        ClientSize = New Size(480, 360)
        mLicence.Multiline = True
        mLicence.ReadOnly = True
        mLicence.ScrollBars = ScrollBars.Vertical
        mLicence.SetBounds(10, 10, 460, 306)
        mLicence.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        mPageSetup.SetBounds(10, 326, 90, 23)
        mPrint.SetBounds(106, 326, 90, 23)
        mOK.SetBounds(395, 326, 75, 23)
        For Each lobjButton As Button In New Button() {mPageSetup, mPrint}
            lobjButton.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Next
        mOK.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        mPageSetup.Text = GetText("StandText_PageSetup")
        mPrint.Text = GetText("StandText_Print")
        mOK.Text = GetText("StandText_OK")
        mOK.DialogResult = DialogResult.OK
        AcceptButton = mOK
        CancelButton = mOK
        Controls.AddRange(New Control() {mLicence, mPageSetup, mPrint, mOK})
        AddHandler mPageSetup.Click, AddressOf OnPageSetupClick
        AddHandler mPrint.Click, AddressOf OnPrintClick
    End Sub

    Public Property FormIcon As Icon
        Get
            Return Icon
        End Get
        Set(ByVal value As Icon)
            Icon = value
        End Set
    End Property

    ''' <summary>The page settings used for printing; changed by the Page Setup button.</summary>
    Public Property SetPageSettings As Printing.PageSettings
        Get
            Return mPageSettings
        End Get
        Set(ByVal value As Printing.PageSettings)
            mPageSettings = value
        End Set
    End Property

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Text = GetText("Licence_Caption").Replace("[Product]", ProdName)
        Dim lstrLicence As String = GetText("Licence_Text").Replace("[Product]", ProdName).Replace("[CR]", vbCrLf)
        If LicenseSectionSkip <> "" Then lstrLicence = lstrLicence.Replace(LicenseSectionSkip, "")
        mLicence.Text = lstrLicence
        mLicence.Select(0, 0)
    End Sub

    Private Sub OnPageSetupClick(ByVal sender As Object, ByVal e As EventArgs)
        Using lobjDialog As New PageSetupDialog
            lobjDialog.PageSettings = If(mPageSettings, New Printing.PageSettings)
            If lobjDialog.ShowDialog(Me) = DialogResult.OK Then mPageSettings = lobjDialog.PageSettings
        End Using
    End Sub

    Private Sub OnPrintClick(ByVal sender As Object, ByVal e As EventArgs)
        Using lobjDocument As New Printing.PrintDocument, lobjDialog As New PrintDialog
            If mPageSettings IsNot Nothing Then lobjDocument.DefaultPageSettings = mPageSettings
            lobjDialog.Document = lobjDocument
            If lobjDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            mPrintedUpTo = 0
            AddHandler lobjDocument.PrintPage, AddressOf OnPrintPage
            lobjDocument.Print()
        End Using
    End Sub

    ''' <summary>Prints as much of the licence as fits on the page; the rest goes on the next ones.</summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        Dim lstrRest As String = mLicence.Text.Substring(mPrintedUpTo)
        Dim lintChars, lintLines As Integer
        e.Graphics.MeasureString(lstrRest, mLicence.Font, e.MarginBounds.Size, StringFormat.GenericDefault, lintChars, lintLines)
        e.Graphics.DrawString(lstrRest, mLicence.Font, Brushes.Black, e.MarginBounds, StringFormat.GenericDefault)
        mPrintedUpTo += lintChars
        e.HasMorePages = mPrintedUpTo < mLicence.TextLength
    End Sub

End Class
