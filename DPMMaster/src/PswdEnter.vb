''' <summary>
''' Password prompt form: when Enter is pressed in TextBox1, the typed text goes into
''' keyed_in_password and is compared with Password. A match closes the form; otherwise lblErrMsg is
''' shown. If the form closes without a match, FormClosing replaces keyed_in_password with the
''' cancel sentinel text.
''' </summary>
Public Class PswdEnter

    Private pwd As String = ""
    ''' <summary>
    ''' Records whether the last Enter matched; FormClosing reads it.
    ''' </summary>
    Dim success As Boolean = False
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The expected value. With the default "", pressing Enter on an empty TextBox1 matches and
    ''' closes.
    ''' </summary>
    Public Property Password() As String

        Get
            Return pwd
        End Get

        Set(ByVal Value As String)
            pwd = Value
        End Set


    End Property

    Private Sub ctrBtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        keyed_in_password = "The password entering has been canceled hahaha"

    End Sub

    Private Sub ctrBtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        keyed_in_password = TextBox1.Text

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub PswdEnter_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If (success = False) Then
            keyed_in_password = "The password entering has been canceled hahaha"
        End If

    End Sub


    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If (e.KeyCode = Keys.Enter) Then

            keyed_in_password = TextBox1.Text

            ' Typed text equal to the cancel sentinel shows the error here, but the comparison
            ' below still decides success.
            If (keyed_in_password = "The password entering has been canceled hahaha") Then

                lblErrMsg.Visible = True
                success = False

            End If

            If keyed_in_password <> Password Then

                lblErrMsg.Visible = True
                success = False


            Else

                ' Must be set before Close, because Close raises FormClosing, which checks it.
                success = True
                Me.Close()

            End If

        End If
    End Sub

End Class
