Option Compare Text

''' <summary>
''' Edits one user record, loaded in the constructor and written back to User only after OK passes
''' validation.
''' </summary>
Public Class frmEditUser

#Region " Properties "

    Private _user As TELTATRA.PELSALIA.Base.App.User

    Public Property User As TELTATRA.PELSALIA.Base.App.User
        Get
            Return _user
        End Get
        Private Set(value As TELTATRA.PELSALIA.Base.App.User)
            _user = value
        End Set
    End Property

#End Region

#Region " Constructor "

    ''' <summary>
    ''' UserId 0 means a new user: only the password field is open and confirmation is mandatory.
    ''' For existing users only the new-password field is open. Admin can be changed only for IDs
    ''' above 1.
    ''' </summary>
    Public Sub New(UserId As Int32)
        MyBase.New()
        InitializeComponent()

        _user = TELTATRA.PELSALIA.Base.IO.SimplyShippingIO.GetUser(UserId)

        CheckBoxUserIsAdmin.Enabled = UserId > 1
        txtUserPassword.Enabled = UserId = 0
        txtUserNewPassword.Enabled = UserId <> 0
        txtUserConfirmPassword.MandatoryField = UserId = 0

        DDX(False)
    End Sub

#End Region

#Region " Form "


    Private Sub ButonCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Cancel reports Abort rather than Cancel.
        DialogResult = DialogResult.Abort
        Close()
    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        If ValidateChildren() Then
            ' Only 0 blocks saving. A result of -1 (an existing user who left the new password
            ' blank) continues like 1.
            If CheckPassword() = 0 Then
                txtUserNewPassword.Focus()
                Exit Sub
            End If
            DDX(True)
            DialogResult = DialogResult.OK
            Close()
        Else
            MsgBox(My.Resources.MSG_PUBLIC_1, MsgBoxStyle.Exclamation)
        End If
    End Sub

#End Region

#Region " Methoden "

    ''' <summary>
    ''' Returns 1 if the password passes, 0 after showing a message, and -1 without checking
    ''' anything.
    ''' </summary>
    Private Function CheckPassword() As Integer
        Dim strCheckPassword As String

        If _user.ID > 0 And txtUserNewPassword.ValueText = "" Then Return -1
        If _user.ID = 0 Then
            strCheckPassword = txtUserPassword.ValueText
        Else
            strCheckPassword = txtUserNewPassword.ValueText
        End If

        ' Six characters is the minimum, so "abc12" returns 0.
        If strCheckPassword.Length < 6 Then
            MsgBox(My.Resources.MSG_FRMEDITUSER_1, MsgBoxStyle.Exclamation)
            Return 0
        End If

        ' This is an ordinal comparison, so confirmation is case-sensitive despite Option Compare
        ' Text.
        If Not String.Equals(strCheckPassword, txtUserConfirmPassword.ValueText, StringComparison.Ordinal) Then
            MsgBox(My.Resources.MSG_FRMEDITUSER_2, MsgBoxStyle.Exclamation)
            Return 0
        End If

        If _user.ID > 0 Then
            ' This = follows Option Compare Text, so a new password that differs only in case from
            ' the current one, such as "SECRET1" for "Secret1", is rejected.
            If txtUserPassword.ValueText = strCheckPassword Then
                MsgBox(My.Resources.MSG_FRMEDITUSER_3, MsgBoxStyle.Exclamation)
                Return 0
            End If
        End If
        Return 1
    End Function

    ''' <summary>
    ''' True copies the controls into _user. False fills the controls from _user, leaving them at
    ''' their defaults for a new user.
    ''' </summary>
    Private Sub DDX(ByVal Direction As Boolean)
        If Direction Then
            _user.IsAdmin = CheckBoxUserIsAdmin.Checked
            _user.Login = txtUserLogin.ValueText
            _user.SavePassword = False
            ' With no new password, the text in txtUserPassword is encrypted again. For an
            ' existing user that is the plaintext loaded by DDX(False).
            If String.IsNullOrEmpty(txtUserNewPassword.ValueText) Then
                _user.Password = Encrypt(txtUserPassword.ValueText)
            Else
                _user.Password = Encrypt(txtUserNewPassword.ValueText)
                MsgBox(My.Resources.MSG_FRMEDITUSER_4, MsgBoxStyle.Information)
            End If
        Else
            If _user.ID > 0 Then
                CheckBoxUserIsAdmin.Checked = _user.IsAdmin
                txtUserLogin.ValueText = _user.Login
                txtUserPassword.ValueText = GetPlaintextPassword(_user)
            End If
        End If
    End Sub

#End Region

End Class
