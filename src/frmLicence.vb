''' <summary>
''' Collects a licence key typed across four text boxes, moving focus onward once a box holds
''' exactly five characters. On OK the trimmed pieces are joined and compared with the trimmed
''' result of ProcUnSecret. A match stores the lowercased clsMD5 DigestStrToHexStr value of that
''' result through RegSetValue2, shows a message, sets p_intLicenceFlg to 1 and disposes the form. A
''' mismatch leaves the form open with no message, and Cancel disposes it without setting the flag.
''' </summary>
Public Class frmLicence

    Private Sub frmLicence_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblTitle.Text = "lorrinor"
        Me.lblVersion.Text = "Ver." & My.Application.Info.Version.ToString

        ' The end year comes from the current date, so it changes with the clock.
        Me.lblCopyright.Text = "Copyright (C) 2002-" & _
        Format(Now.Date, "yyyy") & " " & _
        "LorroTor"
        Me.txtLicence1.Text = vbNullString
        Me.txtLicence2.Text = vbNullString
        Me.txtLicence3.Text = vbNullString
        Me.txtLicence4.Text = vbNullString
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Dispose()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim strLicence As String
        Dim objMD5 As New clsMD5
        ' Each piece is trimmed separately, so "ABCDE" and " FGHIJ" join to "ABCDEFGHIJ".
        strLicence = Trim(Me.txtLicence1.Text) & Trim(Me.txtLicence2.Text) & Trim(Me.txtLicence3.Text) & Trim(Me.txtLicence4.Text)
        If Trim(strLicence) = Trim(ProcUnSecret()) Then

            RegSetValue2(0, _
                   "Software\LorroTor\DFS", _
                   "UnSecret", _
                   0, _
                   LCase(objMD5.DigestStrToHexStr(ProcUnSecret())))

            MsgBox("認証されました", MsgBoxStyle.Information, "lorrinor")

            p_intLicenceFlg = 1
            Me.Dispose()
        End If

    End Sub

    Private Sub txtLicence1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLicence1.TextChanged
        ' Focus moves only at exactly five characters, so pasting longer text leaves focus in this
        ' box.
        If Len(Me.txtLicence1.Text) = 5 Then Me.txtLicence2.Focus()
    End Sub

    Private Sub txtLicence2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLicence2.TextChanged
        If Len(Me.txtLicence2.Text) = 5 Then Me.txtLicence3.Focus()
    End Sub

    Private Sub txtLicence3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLicence3.TextChanged
        If Len(Me.txtLicence3.Text) = 5 Then Me.txtLicence4.Focus()
    End Sub

    Private Sub txtLicence4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLicence4.TextChanged
        If Len(Me.txtLicence4.Text) = 5 Then Me.cmdOK.Focus()
    End Sub
End Class
