''' <summary>
''' Changes the current user's password. When a password is set, the typed old one must equal
''' Decrypt_Sub's result; the new one must match its confirmation and pass Crypt_Sub's character
''' check. Its encrypted form then replaces the register entry.
''' </summary>
Public Class パスワード

    Private Sub パスワード_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The current password is asked for only when one is set.
        If Reg_Pswd(Reg_Current) = "" Then
            Label1.Visible = False
            TextBox1.Visible = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Reg_Pswd(Reg_Current) <> "" Then
            PswdAngo = Reg_Pswd(Reg_Current)
            ' Decrypt_Sub reads PswdAngo and leaves the plain password in Pswd, so the two
            ' assignments must come in this order.
            Call Decrypt_Sub()
            If Pswd <> TextBox1.Text Then
                MsgBox("今のパスワードが違います")
                Exit Sub
            End If
        End If
        If TextBox2.Text <> TextBox3.Text Then
            MsgBox("新しいパスワードと確認用のパスワードが違います")
            Exit Sub
        End If
        ' An empty new password gives PswdAngo = "", which removes the password.
        Pswd = TextBox2.Text : Crypt_Sub()
        If PswdErr Then
            MsgBox(PswdErrChr & "は使えない文字です(パスワードは大小英字、数字と_-で構成してください)")
            Exit Sub
        End If
        ' Nothing is stored until every check has passed; Reg_Put then writes the register.
        Reg_Pswd(Reg_Current) = PswdAngo
        Reg_Put()
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Dispose()
    End Sub
End Class
