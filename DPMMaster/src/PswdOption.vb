Public Class PswdOption

    Private Current_Pswd As String


    Private Sub ctrBtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrBtnCancel.Click
        Me.Close()
    End Sub

    Private Sub PswdOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Current_Pswd = read_password()

        If Current_Pswd = "" Then
            TextBox1.Enabled = False

        Else : TextBox1.Enabled = True

        End If

        If TextBox1.Enabled = True Then

            TextBox1.Focus()

        Else : TextBox2.Focus()

        End If
    End Sub

    Private Sub write_password()
        ' change password in the registry by saving a new one
        Dim write_it() As Byte = New Byte(Current_Pswd.Length - 1) {}
        Dim i As Integer

        For i = 0 To Current_Pswd.Length - 1
            ' i count each character at a time
            Dim tmp_str As String = Mid(Current_Pswd, (i + 1), 1)
            ' copy each byte of characters after converting it to number starting from 0 to fit array which starts with 0 to length-1
            write_it(i) = Asc(tmp_str)
        Next i

        ' now write it entirely in the registry under Shell1
        WriteToRegistry(Microsoft.Win32.RegistryHive.CurrentUser, "SOFTWARE\Microsoft\.NETFramework\Security", "Shell1", write_it)
    End Sub


    Private Sub ctrBtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrBtnOK.Click
        ' check the current password if the textbox is enabled
        If ((TextBox1.Enabled) And (Current_Pswd = TextBox1.Text)) Or (TextBox1.Enabled = False) Then
            ' current password is correct, now check new passsword with confirm password
            If TextBox2.Text = TextBox3.Text Then
                ' both are the same, now check if it differs from the current password
                If (TextBox2.Text <> Current_Pswd) Then
                    If TextBox2.TextLength < 129 Then ' means if there are 128 characters or less
                        Current_Pswd = TextBox2.Text
                        write_password()
                        If Current_Pswd = "" Then

                            MsgBox("Password cleared", MsgBoxStyle.Information)
                        Else
                            MsgBox("New password saved", MsgBoxStyle.Information)
                        End If
                        Me.Close()
                    Else
                        MsgBox("New password should have maximum of 128 characters", MsgBoxStyle.Exclamation)
                        TextBox2.Clear()
                        TextBox3.Clear()
                    End If

                Else
                    ' new password is the same as current password as well
                    If Current_Pswd <> "" Then
                        MsgBox("New and current password cannot be the same, please re-enter", MsgBoxStyle.Exclamation)
                        TextBox2.Clear()
                        TextBox3.Clear()
                        TextBox2.Focus()
                        Exit Sub
                    End If
                    Me.Close()
                    ' if there is no password and none is entered, nothing changes and the window closes
                End If
            Else

                MsgBox("New password doesn't match, please re-enter", MsgBoxStyle.Exclamation)
                TextBox2.Clear()
                TextBox3.Clear()
                TextBox2.Focus()

            End If
        Else
            MsgBox("Wrong current password, please re-enter", MsgBoxStyle.Exclamation)
            TextBox1.Clear()
            TextBox1.Focus()

        End If
    End Sub
End Class
