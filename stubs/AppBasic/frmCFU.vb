' Stand-in for AppBasic's frmCFU: the check-for-updates dialog. It reads the update manifest (a
' settings file as InitalXMLConfig writes it, with keys AppVersion and Download) from the address in
' the setting "CFU Manifest Site", tells whether a newer version is there, and downloads its pack
' into a folder beside the program for a restart.
Public Class frmCFU
    Inherits Form

    Private ReadOnly mStatus As New Label
    Private ReadOnly mDownload As New Button
    Private ReadOnly mClose As New Button
    Private mDownloadAddress As String

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False
        MaximizeBox = False
        ShowInTaskbar = False
        ClientSize = New Size(380, 110)
        mStatus.SetBounds(10, 10, 360, 60)
        mDownload.SetBounds(214, 78, 75, 23)
        mClose.SetBounds(295, 78, 75, 23)
        mDownload.Text = GetText("CFU_Download")
        mDownload.Visible = False
        mClose.Text = GetText("StandText_Close")
        mClose.DialogResult = DialogResult.Cancel
        CancelButton = mClose
        Controls.AddRange(New Control() {mStatus, mDownload, mClose})
        AddHandler mDownload.Click, AddressOf OnDownloadClick
    End Sub

    Public Property Caption As String
        Get
            Return Text
        End Get
        Set(ByVal value As String)
            Text = value
        End Set
    End Property

    Public Property FormIcon As Icon
        Get
            Return Icon
        End Get
        Set(ByVal value As Icon)
            Icon = value
        End Set
    End Property

    ''' <summary>Takes the program's manifest-site records, unused: the manifest address comes from the setting "CFU Manifest Site".</summary>
    Public Sub strManifestSite(ByVal sites As Object)
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        mStatus.Text = GetText("CFU_Checking")
        mStatus.Refresh()
        mStatus.Text = CheckForUpdates()
    End Sub

    ''' <summary>Reads the manifest and returns what to tell the user; shows the download button when a newer version has a download address.</summary>
    Private Function CheckForUpdates() As String
        Dim lstrAddress As String = apphealth.GetSetting("CFU Manifest Site", "")
        If lstrAddress = "" Then Return GetText("CFU_NoManifestSite")
        Dim lstrManifest As String = IO.Path.GetTempFileName()
        Try
            Using lobjWeb As New Net.WebClient
                lobjWeb.DownloadFile(lstrAddress, lstrManifest)
            End Using
            Dim lobjManifest As New InitalXMLConfig(InitalXMLConfig.XmlConfigType.Open, "", lstrManifest)
            Dim lobjLatest As Version = Nothing
            If Not Version.TryParse(lobjManifest.GetValue("AppVersion", ""), lobjLatest) Then Return GetText("CFU_ManifestUnreadable")
            If lobjLatest <= ProgramVersion() Then Return GetText("CFU_UpToDate")
            mDownloadAddress = lobjManifest.GetValue("Download", "")
            mDownload.Visible = mDownloadAddress <> ""
            Return GetText("CFU_NewVersion").Replace("[Version]", lobjLatest.ToString())
        Catch ex As Net.WebException
            Return GetText("CFU_ManifestUnreadable")
        Catch ex As XmlException
            Return GetText("CFU_ManifestUnreadable")
        Finally
            IO.File.Delete(lstrManifest)
        End Try
    End Function

    ''' <summary>
    ''' Downloads the newer pack into a new folder beside the program (gstrCFUTempDir) and sets
    ''' gbooNeedToRestartProgAfterCFU, so the program closes to be started again.
    ''' </summary>
    Private Sub OnDownloadClick(ByVal sender As Object, ByVal e As EventArgs)
        gstrCFUTempDir = IO.Path.Combine(IO.Path.GetDirectoryName(ProgramAssembly().Location), "Temp-" & Date.Now.ToString("dddd-dd-MMM-yyyy-HH-mm-ss"))
        IO.Directory.CreateDirectory(gstrCFUTempDir)
        Try
            Using lobjWeb As New Net.WebClient
                lobjWeb.DownloadFile(mDownloadAddress, IO.Path.Combine(gstrCFUTempDir, mDownloadAddress.Substring(mDownloadAddress.LastIndexOfAny({"/"c, "\"c}) + 1)))
            End Using
        Catch ex As Net.WebException
            IO.Directory.Delete(gstrCFUTempDir, True)
            mStatus.Text = GetText("CFU_DownloadFailed")
            Exit Sub
        End Try
        gbooNeedToRestartProgAfterCFU = True
        MessageBox.Show(Me, GetText("CFU_UpdateRestart"), Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Close()
    End Sub

End Class
