''' <summary>
''' Drives the main form's password dialogs through the Change Password menu item and checks the
''' messages shown and the value returned by read_password. ChangePassword passes a lambda for the
''' PswdOption dialog and then clicks the item. ClickOK fills the current, new and confirm boxes and
''' presses OK, so several attempts can run against one open dialog. The first test sets, changes
''' and clears a password. The second stores a password, checks the PswdEnter prompt that a new main
''' form raises, and then overwrites the stored registry value in a Finally.
''' </summary>
Public Class PasswordTests

    Private Shared Sub ClickOK(ByVal dialog As PswdOption, ByVal current As String, ByVal newPassword As String, ByVal confirm As String)
        dialog.TextBox1.Text = current
        dialog.TextBox2.Text = newPassword
        dialog.TextBox3.Text = confirm
        Ui.AnswerMessageBox()
        dialog.ctrBtnOK.PerformClick()
    End Sub

    Private Shared Sub ChangePassword(ByVal form As FrmMain, ByVal change As Action(Of PswdOption))
        Ui.WhenShown(Of PswdOption)(change)
        Ui.ClickItem(form, "Change Password")
    End Sub

    <Fact>
    Public Sub ChangePasswordSetsChangesAndClearsIt()
        Ui.Run(Sub()
                   Dim form = Ui.MainForm()
                   ' Starts True so that the later False assertion fails if the dialog lambda
                   ' never runs.
                   Dim currentBoxEnabled As Boolean = True
                   ChangePassword(form, Sub(dialog)
                                            currentBoxEnabled = dialog.TextBox1.Enabled
                                            ' secreT differs from secret only in case, so the
                                            ' expected mismatch message shows the comparison is
                                            ' case sensitive.
                                            ClickOK(dialog, "", "secret", "secreT")
                                            ' 129 characters is one over the 128-character limit
                                            ' named in the expected message.
                                            ClickOK(dialog, "", New String("x"c, 129), New String("x"c, 129))
                                            ClickOK(dialog, "", "secret", "secret")
                                        End Sub)
                   Assert.False(currentBoxEnabled)
                   ' Only the last three messages are compared, one for each attempt above, in
                   ' order.
                   Assert.Equal({"New password doesn't match, please re-enter", "New password should have maximum of 128 characters", "New password saved"}, Ui.Messages.Skip(Ui.Messages.Count - 3))
                   Assert.Equal("secret", read_password())

                   ChangePassword(form, Sub(dialog)
                                            currentBoxEnabled = dialog.TextBox1.Enabled
                                            ClickOK(dialog, "wrong", "other", "other")
                                            ' The new password equals the current one, and this is
                                            ' refused even though the current password is right.
                                            ClickOK(dialog, "secret", "secret", "secret")
                                            ' Empty new and confirm boxes with the right current
                                            ' password clear the stored password rather than save
                                            ' a new one.
                                            ClickOK(dialog, "secret", "", "")
                                        End Sub)
                   Assert.True(currentBoxEnabled)
                   Assert.Equal({"Wrong current password, please re-enter", "New and current password cannot be the same, please re-enter", "Password cleared"}, Ui.Messages.Skip(Ui.Messages.Count - 3))
                   Assert.Equal("", read_password())
               End Sub)
    End Sub

    <Fact>
    Public Sub TheStoredPasswordIsAskedAtStart()
        Ui.Run(Sub()
                   Dim form = Ui.MainForm()
                   ChangePassword(form, Sub(dialog) ClickOK(dialog, "", "secret", "secret"))
                   Try
                       Dim hiddenWhileAsked As Boolean = True
                       Dim errorShown As Boolean = False
                       Ui.WhenShown(Of PswdEnter)(Sub(dialog)
                                                      ' This is read inside the lambda while the prompt is
                                                      ' open, to check that the main form stays hidden
                                                      ' until the password is accepted.
                                                      hiddenWhileAsked = Not Application.OpenForms.OfType(Of FrmMain)().Single().Visible
                                                      dialog.TextBox1.Text = "wrong"
                                                      Ui.PressEnter(dialog.TextBox1)
                                                      ' After the wrong entry, the error label must show
                                                      ' and the dialog must stay open for a second try.
                                                      errorShown = dialog.lblErrMsg.Visible AndAlso dialog.Visible
                                                      dialog.TextBox1.Text = "secret"
                                                      Ui.PressEnter(dialog.TextBox1)
                                                  End Sub)
                       form = Ui.MainForm()
                       Assert.True(hiddenWhileAsked, "hidden")
                       Assert.True(errorShown, "error")
                       Assert.True(form.Visible, "visible")

                       ' Dropping the default PswdEnter instance makes the next start show a fresh
                       ' dialog rather than the one already answered.
                       Global.DPM_Master.My.MyProject.Forms.PswdEnter = Nothing
                       Ui.WhenShown(Of PswdEnter)(Sub(dialog) dialog.Close())
                       form = Ui.MainForm()
                       ' Closing the prompt without a password must end with the main form
                       ' disposed.
                       Ui.WaitFor(Function() form.IsDisposed)
                   Finally
                       ' This runs even if an assertion fails, so the password stored above does
                       ' not carry into later tests.
                       WriteToRegistry(Microsoft.Win32.RegistryHive.CurrentUser, "SOFTWARE\Microsoft\.NETFramework\Security", "Shell1", New Byte() {})
                   End Try
               End Sub)
    End Sub

End Class
