Public Class frmVersion
    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Me.LinkLabel1.LinkVisited = True
        Try
            ' Process.Start with a bare URL relies on the shell to open it; a Win32Exception here
            ' leads to the fallback below.
            System.Diagnostics.Process.Start("http://www.vendor-site.example/")
        Catch ex As System.ComponentModel.Win32Exception
            'Mono はURLをブラウザに渡さないので、xdg-open に渡す
            System.Diagnostics.Process.Start("xdg-open", "http://www.vendor-site.example/")
        End Try
    End Sub

    Private Sub frmVersion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ヘッダーバー表示
        Me.lblTitle.Text = P_STR_TITLE

        ' バージョン
        Me.lblVersion.Text = "Ver." & My.Application.Info.Version.ToString

        '著作権
        Me.lblCopyright.Text = "Copyright (C) 2002-" & Format(Now.Date, "yyyy")
        ' Any flag value other than 1 leaves the licence label and button as set in the designer.
        If p_intLicenceFlg = 1 Then
            Me.lblLicence.Text = "この製品はライセンスされています" & vbCrLf & "プロダクトID:" & ModUnSecret.ProcUnSecret()
            Me.cmdLicence.Enabled = False
        End If
    End Sub

    Private Sub cmdLicence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLicence.Click
        ' ShowDialog blocks until frmLicence closes, so the flag check below sees any licence set
        ' in that dialog.
        Call frmLicence.ShowDialog()
        If p_intLicenceFlg = 1 Then
            Me.lblLicence.Text = "この製品はライセンスされています" & vbCrLf & "プロダクトID:" & ModUnSecret.ProcUnSecret()
            Me.cmdLicence.Enabled = False
        End If
    End Sub
End Class
