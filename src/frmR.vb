' Shows a registration dialog that pairs this machine's hash identifier with a license key and
' checks them through the validator passed to the constructor. On load it fills the read-only
' identifier and any stored key and sets bEXA to True. Register clears bEXA only when
' ValidateLicense succeeds, and ends the whole process when it fails. The two link handlers open a
' trial or purchase page only after WebSiteIsAvailable reports it reachable.
Imports Aerscreen_Easy.QLM

Public Class frmR

    ''' <summary>
    ''' Passed in by the caller; its ComputerKey fills the license box and its ValidateLicense
    ''' result decides the registration.
    ''' </summary>
    Private licenseValidator As LV

    Private sID As String

    Public Sub New(ByRef licenseValidator As LV, ByVal computerID As String)

        InitializeComponent()

        Me.licenseValidator = licenseValidator
        sID = computerID

    End Sub

    Private Sub frmR_Load(ByVal sender As Object, _
                          ByVal e As System.EventArgs) Handles MyBase.Load

        'To set tooltips on buttons

        Dim ToolTip1 As New ToolTip()

        ToolTip1.SetToolTip(btnRegister, "Register")
        ToolTip1.SetToolTip(btnClose, "Close without registering")
        ToolTip1.Active = True


        ' The identifier comes from oAEZ.getHash_Id, not from the computerID constructor argument,
        ' and is read-only so the user cannot change it.
        txtComputerIdentifier.Text = oAEZ.getHash_Id()
        txtComputerIdentifier.ReadOnly = True

        If String.IsNullOrEmpty(licenseValidator.ComputerKey) Then

            txtL.Text = String.Empty
        Else
            txtL.Text = licenseValidator.ComputerKey

        End If

        ' bEXA stays True unless a later validation succeeds.
        bEXA = True

    End Sub

    Private Sub Register(ByVal sender As Object, _
                                ByVal e As System.EventArgs, _
                                ByVal sCo As String, _
                                ByVal sLi As String)

        Try

            Dim res As Boolean = False
            Dim serr As String = String.Empty
            ' The first argument is empty, and only the Boolean return chooses the branch; res and
            ' serr are never read afterwards.
            If licenseValidator.ValidateLicense(String.Empty, sLi, sCo, res, serr) Then
                oAEZ.Metti()
                bEXA = False
            Else
                'errore di licenza
                bEXA = True
                ' A rejected license ends the process with exit code 1, so the caller's Me.Close
                ' never runs.
                System.Environment.Exit(1)
                Exit Sub
            End If

        Catch ex As Exception
            ' After an exception bEXA keeps its earlier value, and btnRegister_Click still closes
            ' the form.
            MessageBox.Show("Your license failed to register." & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click

        If Trim(txtComputerIdentifier.Text) = String.Empty Then

            MessageBox.Show("Missing computer identifier." & vbCrLf & "Unable to register the software.", "AERSCREEN Easy", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim ci As String = Trim(txtComputerIdentifier.Text)
        Dim li As String = Trim(txtL.Text)

        If li = String.Empty Then
            IssueErrorMessage("Fill in the license field.")
            Exit Sub
        End If

        ' Re-reads the hash so the registered identifier always matches getHash_Id, even if the
        ' box text differs.
        If Not oAEZ.getHash_Id = ci Then ci = oAEZ.getHash_Id

        Dim tmpTime1 As String = Format(Now, "yyyymmddhhmmss")
        ' These values are stored on oAEZ before validation, so they stay set even if validation
        ' fails.
        oAEZ.R1 = li
        oAEZ.CI1 = ci
        oAEZ.Time1 = tmpTime1

        Register(sender, e, ci, li)
        Me.Close()

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' Closing without registering leaves bEXA True.
        bEXA = True

        Me.Close()

    End Sub

    Private Sub lnkTryNow_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTryNow.LinkClicked

        ' The trimmed identifier is added as the ccode query parameter.
        Dim sMyUrlTo As String = "http://www.zalronia.example/cgi-bin/trynow.cgi?pcode=<PRODUCT_CODE>&ccode=" & Trim(txtComputerIdentifier.Text)

        ' Only a reachable page opens in the browser; otherwise the warning below gives a fallback
        ' evaluation key.
        If WebSiteIsAvailable(sMyUrlTo) Then

            Call System.Diagnostics.Process.Start(sMyUrlTo)

            Exit Sub

        End If

        MessageBox.Show("Oops ... Unable to connect to the Zalronia web site." & vbCrLf & _
                        "This problem could be due to a firewall or to the absence of an internet connection." & vbCrLf & _
                        "In any case don't worry, you can use the following evaluation license," & vbCrLf & _
                        "which expires after 15 days:" & vbCrLf & _
                        "<EVALUATION_LICENSE_KEY>" & vbCrLf & _
                        "Please report the problem to info@zalronia.example" & vbCrLf & _
                         "Thank you", "No Response", MessageBoxButtons.OK, MessageBoxIcon.Warning)

    End Sub

    Private Sub lnkBuyNow_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBuyNow.LinkClicked

        Dim sMyUrlTo As String = "http://sites.fastspring.com/zalronia/product/aerscreenez"
        ' Same reachability check as the trial link, with a shorter warning on failure.
        If WebSiteIsAvailable(sMyUrlTo) Then

            Call System.Diagnostics.Process.Start(sMyUrlTo)

            Exit Sub

        End If

        MessageBox.Show("Unable to connect to the Zalronia site." & vbCrLf & _
                        "Are you connected to the Internet ?", "No Response", MessageBoxButtons.OK, MessageBoxIcon.Warning)

    End Sub

End Class
