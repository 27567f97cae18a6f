''' <summary>
''' A modal password prompt that reports whether the user typed the expected password. Init stores
''' the expected password, shows the form with ShowDialog, and returns m_intSFlg once the form has
''' been disposed. The Load handler presets the flag to 1, so closing or cancelling reports 1. The
''' OK button and the Enter key run the same comparison, and only a match sets 0 before disposing.
''' </summary>
Public Class frmPassword

    Private m_intSFlg As Integer
    Private m_strPass As String

    ''' <summary>
    ''' Shows the dialog modally and returns 0 when the typed password matched, or 1 when the user
    ''' cancelled or closed it.
    ''' </summary>
    Public Function Init(ByVal strPass As String) As Integer

        m_strPass = strPass

        Me.ShowDialog()

        Init = m_intSFlg
    End Function

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        m_intSFlg = 1
        Me.Dispose()
    End Sub

    Private Sub frmPassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = True
        m_intSFlg = 1
        Me.TopMost = False
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' The typed text goes through TextNullConv before it is compared with the stored password;
        ' on a mismatch the dialog stays open with focus back in the box so the user can retry.
        If m_strPass <> TextNullConv(txtPassword.Text) Then
            MessageBox.Show("入力されたパスワードが違います", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPassword.Focus()
            Exit Sub
        Else
            m_intSFlg = 0
            Me.Dispose()
        End If

    End Sub

    Private Sub txtPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPassword.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' This repeats the check in cmdOK_Click so that pressing Enter submits the password
            ' without clicking OK.
            If m_strPass <> TextNullConv(txtPassword.Text) Then
                MessageBox.Show("入力されたパスワードが違います", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtPassword.Focus()
                Exit Sub
            Else
                m_intSFlg = 0
                Me.Dispose()
            End If
        End If
    End Sub
End Class
