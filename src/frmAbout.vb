Option Explicit On
Option Strict On
Public Class frmAbout

#Region "Form events"

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' add tooltip
        Dim tpTooltip As New ToolTip
        ' The button shows only an image, so the tooltip gives its name.
        tpTooltip.SetToolTip(Me.btnClose, "Close")
        tpTooltip.Active = True

        ' add program name and version
        Dim sVersion As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision & " (" & ProgramInfo.sVersion & ")"
        Me.lblProgramName.Text = ProgramInfo.sName & Space(1) & "Version " & sVersion
        ' The designer size is fixed, so AutoSize lets the longer text show.
        Me.lblProgramName.AutoSize = True

        ' add useful information
        Me.lblInfo.Text = "Graphical User Interface to the US-EPA AERSCREEN model"
        Me.lblInfo.AutoSize = True

        ' add copyright year
        Dim sYear As String = CStr(Year(Now))
        ' The year comes from the clock at load time.
        Me.lblCopyright.Text = "Copyright (c) (" & sYear & ") Zalronia srl"
        Me.lblCopyright.AutoSize = True

        ' add copyright
        Me.lblAllRights.Text = "All rights reserved"
        Me.lblAllRights.AutoSize = True

        ' add samples folder
        Me.txtSamplesFolder.ReadOnly = True
        Me.txtSamplesFolder.Text = ProgramInfo.sSamplesFolder

        AddCredits()

    End Sub

#End Region

#Region "Buttons event handlers"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' close the form
        Me.Close()
    End Sub

#End Region

#Region "Links events"

    Private Sub lblZalroniaSite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblZalroniaSite.LinkClicked

        Dim sURL As String = "https://www.zalronia.com"

        If WebSiteIsAvailable(sURL) = True Then
            Process.Start(sURL)
        Else
            MessageBox.Show("Unable to connect to the Zalronia site." & vbCrLf & "Are you connected to the Internet ?", "No Response", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
#End Region

#Region "Other sub"

    Private Sub AddCredits()

        Dim fntBold As New Font(rtxtCredits.Font, FontStyle.Bold)

        Dim sCredits As String = String.Empty

        sCredits += "Credits" & vbCrLf & vbCrLf

        sCredits += "AERSCREEN is a screening air dispersion model of the US-EPA: <http://www.epa.gov>" & vbCrLf & vbCrLf

        sCredits += "Some icons belong to the Silk icon set of Alan Grey: <http://icons-one.example/lab/icons/silk/>" & vbCrLf & vbCrLf

        sCredits += "Some icons belong to the Fugue icon set of Ken Ito: <http://icons-two.example/>" & vbCrLf & vbCrLf

        sCredits += "The Microsoft Chart Controls for Microsoft .NET Framework 3.5 are developed and distributed by Microsoft: <http://www.microsoft.com/download/en/details.aspx?displaylang=en&id=14422>" & vbCrLf & vbCrLf

        ' The text must be set before the Find calls, since formatting works on what is already in
        ' the box.
        rtxtCredits.Text = sCredits

        ' Find selects the first match and returns its index, and SelectionStart keeps that
        ' length, so the bold font covers only the found phrase. Each phrase searched for must
        ' stay in sCredits word for word, because Find returns -1 when it is missing and a
        ' negative SelectionStart throws.
        rtxtCredits.SelectionStart = rtxtCredits.Find("Credits")
        rtxtCredits.SelectionFont = fntBold

        rtxtCredits.SelectionStart = rtxtCredits.Find("Silk")
        rtxtCredits.SelectionFont = fntBold

        rtxtCredits.SelectionStart = rtxtCredits.Find("Fugue")
        rtxtCredits.SelectionFont = fntBold

        rtxtCredits.SelectionStart = rtxtCredits.Find("US-EPA")
        rtxtCredits.SelectionFont = fntBold

        rtxtCredits.SelectionStart = rtxtCredits.Find("Microsoft Chart Controls for Microsoft .NET Framework 3.5")
        rtxtCredits.SelectionFont = fntBold

        rtxtCredits.ReadOnly = True

    End Sub

#End Region

End Class
