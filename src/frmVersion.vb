Imports System.Net
Imports System.ComponentModel

Public Class frmVersion

#Region "Form variables"

  '' the object for downloading the set up file
  Private WithEvents oWC As New WebClient

#End Region

#Region "Form event handlers"

  '' open form
  Private Sub frmVersion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    '' set up text
    txtReply.Refresh()
    ' Clears the box before FillText rebuilds it; read-only and without a tab stop, it only
    ' displays the message.
    txtReply.Text = String.Empty
    txtReply.ReadOnly = True
    txtReply.TabStop = False
    txtReply.ScrollBars = ScrollBars.Vertical
    '' set up buttons
    btnDownload.Enabled = ChkVrs.bMaintenance
    ' Cancel becomes usable only once btnDownload_Click has started a transfer, and
    ' btnCancel_Click disables it again.
    btnCancel.Enabled = False
    '' set up progress bar
    pgbDownload.Visible = False
    ' A maximum of 100 matches the 0 to 100 ProgressPercentage that oWC_DownloadProgressChanged
    ' writes into Value, so that value stays in range.
    pgbDownload.Maximum = 100
    pgbDownload.Value = 0
    '' set checkboxes
    chkDoNotShow.Visible = Not ChkVrs.bMaintenance
    ' The opt-out checkbox and the renewal link appear only when maintenance is not active, the
    ' same flag that disables the Download button.
    lnkRenew.Visible = Not ChkVrs.bMaintenance
    ' The checkbox holds the inverse of bShowRenew; btnExit_Click inverts it back when saving.
    chkDoNotShow.Checked = Not My.Settings.bShowRenew
    '' fill text
    Call FillText()
  End Sub

  '' fill information text
  Private Sub FillText()
    ' The text is built by appending, so the maintenance notice below always follows the
    ' description.
    txtReply.Text = "Version " + ChkVrs.sVersion + " is available for download." + Environment.NewLine
    txtReply.Text += Environment.NewLine
    txtReply.Text += "Click the Download button to get it, then close the software and install the new version." + Environment.NewLine
    txtReply.Text += "The setup file will be downloaded in this folder:" + Environment.NewLine
    txtReply.Text += ChkVrs.sLocalPath + Environment.NewLine
    txtReply.Text += Environment.NewLine
    txtReply.Text += ChkVrs.sDescription

    If ChkVrs.bMaintenance = False Then
      txtReply.Text += Environment.NewLine
      txtReply.Text += Environment.NewLine
      txtReply.Text += "YOUR YEARLY MAINTENANCE HAS EXPIRED." + Environment.NewLine
      txtReply.Text += "Renew your maintenance to get software updates, technical assistance and the possibility to move your license from a PC to another one." + Environment.NewLine
    End If

  End Sub

  '' click on Exit button
  Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
    '' set checkbox value
    My.Settings.bShowRenew = Not chkDoNotShow.Checked
    ' Saving persists the choice so the next load of this form reads it back into the checkbox.
    My.Settings.Save()
    txtReply.Text = String.Empty
    Me.Close()
  End Sub

  '' download procedure
  Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
    Try
      ' The local folder and the file name are joined by plain concatenation, so sLocalPath needs
      ' a trailing separator: "C:\Dl\" plus "setup.exe" gives "C:\Dl\setup.exe". GetFileName keeps
      ' only the last segment, so "v2/setup.exe" saves as "setup.exe".
      Dim sLocalFile As String = ChkVrs.sLocalPath + System.IO.Path.GetFileName(ChkVrs.sRemoteSetup)
      Dim sRemoteFile As String = ChkVrs.sRemotePath + "AEZ_Perm/" + ChkVrs.sRemoteSetup

      ' Prendi is called before CI2 and R2 are read for the credentials.
      Call oAEZ.Prendi()
      Dim oNetCredentials As New System.Net.NetworkCredential(oAEZ.CI2, oAEZ.R2)
      oWC.Credentials = oNetCredentials
      ' The call returns at once; progress and the result arrive through the oWC event handlers.
      ' The Catch only sees failures raised while starting, such as a malformed Uri, while
      ' transfer errors come later in e.Error.
      oWC.DownloadFileAsync(New Uri(sRemoteFile), sLocalFile)
      '' set buttons
      btnCancel.Enabled = True
      ' Disabling Download prevents a second request while this WebClient is still busy, since it
      ' runs one operation at a time.
      btnDownload.Enabled = False
      '' manage progress bar
      pgbDownload.Visible = True
    Catch ex As Exception
      MessageBox.Show("Unable to download setup file.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  '' procedure upon completing or blocking the download
  Private Sub oWC_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles oWC.DownloadFileCompleted
    '' set progress bar
    pgbDownload.Visible = False
    ' Resets the bar so a later download starts from zero.
    pgbDownload.Value = 0
    '' fill message
    If e.Cancelled = True Then
      MessageBox.Show("Download has been cancelled!", "Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    ElseIf e.Error IsNot Nothing Then
      MessageBox.Show("Error during download: " + e.Error.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    Else
      MessageBox.Show("Download completed!" + Chr(13) + Chr(10) + _
                      "Close FLARES and install the new version." + Chr(13) + Chr(10) + _
                      "Setup file has been downloaded in:" + Chr(13) + Chr(10) + ChkVrs.sLocalPath, _
                      "Completed", _
                      MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If
    '' set buttons
    btnDownload.Enabled = True
    pgbDownload.Visible = False
    ' The form closes after every outcome, including cancellation.
    Me.Close()
  End Sub

  '' procedure for progress bar
  Private Sub oWC_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles oWC.DownloadProgressChanged
    pgbDownload.Value = e.ProgressPercentage
  End Sub

  '' close download procedure
  Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    Try
      ' CancelAsync only requests the stop; the completed handler runs afterwards with Cancelled
      ' set.
      oWC.CancelAsync()
      btnDownload.Enabled = True
      btnCancel.Enabled = False
    Catch ex As Exception
      MessageBox.Show("Unable to cancel the download procedure.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  '' maintenance renewal link
  Private Sub lnkRenew_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRenew.LinkClicked
    Dim sUrl As String = "https://store.example/product/maintenance-renewal"
    ' Reachability is checked first, so the default browser is opened only when the site responds.
    If WebSiteIsAvailable(sUrl) = True Then
      System.Diagnostics.Process.Start(sUrl)
    Else
      MessageBox.Show("Unable to connect to the web site." + Chr(13) + Chr(10) + "Are you connected to the Internet ?", "No Response", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End If
  End Sub

#End Region

End Class
