Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.lorrinor.frmMain
            ' The handler runs each time the message loop goes idle, so forms are re-enabled after
            ' every dialog disposal, not just once.
            AddHandler System.Windows.Forms.Application.Idle, AddressOf EnableFormsAfterDialog
        End Sub

        '******************************************************************************
        'プロシージャ名 : EnableFormsAfterDialog
        '機能           : ダイアログが Me.Dispose() で閉じた後、使えなくなった画面を戻す
        '備考           : Mono はダイアログが閉じた時にしか元の画面を有効に戻さないため、
        '                 開いている一番上のダイアログ、無ければ全ての画面を有効にする
        '******************************************************************************
        Friend Shared Sub EnableFormsAfterDialog(ByVal sender As Object, ByVal e As EventArgs)
            Dim frmTop As Form = Nothing

            For Each frm As Form In System.Windows.Forms.Application.OpenForms
                ' The last modal, visible form in OpenForms order is kept. Only that one is
                ' enabled, so windows beneath it stay disabled until it goes.
                If frm.Modal AndAlso frm.Visible Then frmTop = frm
            Next
            If frmTop IsNot Nothing Then
                frmTop.Enabled = True
            Else
                ' With no dialog showing, every open form, main form included, is enabled again.
                For Each frm As Form In System.Windows.Forms.Application.OpenForms
                    frm.Enabled = True
                Next
            End If
        End Sub

    End Class

End Namespace
