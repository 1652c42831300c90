' Runs a login dialog that fills in the saved user name and checks credentials through
' CheckLoginAndPassword. On success it saves the name and, if asked, an encrypted password in user
' settings, then closes with OK. It also opens a prepared new-password mail to the client contact
' and opens the help document.
Imports System.Net.Mail
Imports TELTATRA.PELSALIA.Services
Public Class frmLogin

    Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The link is enabled only when a valid contact address exists; the null-conditional chain
        ' leaves it disabled when the client or contact is missing.
        lnkGetNewPassword.Enabled = HtmlMail.IsValidEmailAddress(AppClient?.ContactPerson?.EmailAddress)
    End Sub

    Private Sub frmLogin_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Not String.IsNullOrEmpty(My.Settings.UserName) Then
            txtUserLogin.ValueText = My.Settings.UserName
            ' When a user name was remembered, focus goes straight to the password field.
            txtUserPassword.Focus()
        Else
            txtUserLogin.Focus()
        End If
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        If CheckLoginAndPassword(txtUserLogin.ValueText, txtUserPassword.ValueText) Then
            My.Settings.UserName = txtUserLogin.ValueText
            If CheckBoxRememberMe.Checked Then
                My.Settings.UserPassword = Encrypt(txtUserPassword.ValueText)
            Else
                ' Unchecking the box clears any password stored earlier.
                My.Settings.UserPassword = String.Empty
            End If
            Me.DialogResult = DialogResult.OK
        Else
            ' On failure DialogResult stays unset, so the dialog remains open.
            txtUserLogin.Focus()
        End If
    End Sub

    Private Sub lnkGetNewPassword_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkGetNewPassword.LinkClicked
        Dim MyEmail As New HtmlMail()

        ' Sender and receiver are both the contact address, which relies on the load-time check
        ' that enabled this link.
        MyEmail.Sender = New MailAddress(AppClient.ContactPerson.EmailAddress)
        MyEmail.AddReceiver(New MailAddress(AppClient.ContactPerson.EmailAddress))
        MyEmail.Subject = My.Resources.FormLogin_EmailSubject_SendNewPassword
        MyEmail.HtmlBody = My.Resources.FormLogin_EmailBody_SendNewPassword
        MyEmail.OpenWithDefaultMailClient()
    End Sub

    Private Sub LinkLabelHelp_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelHelp.LinkClicked
        Try
            ' Any failure to launch the document shows an error box instead of propagating.
            System.Diagnostics.Process.Start("https://download.example/software/simplyshipping/3.4.242.1_BA_SimplyShipping_Desktop.pdf")
        Catch ex As Exception
            MsgBox(My.Resources.FormMain_ErrorMessage_CanNotShowHelpFile, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
