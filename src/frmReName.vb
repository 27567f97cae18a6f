Public Class frmReName

    Private m_strFileName As String
    Private m_strFileType As String
    ''' <summary>
    ''' 0 means the rename was confirmed and 1 means Cancel was clicked; Load resets it to 0.
    ''' </summary>
    Private m_intCancelFlg As Integer

    Public Sub Init(ByRef strFileName As String)

        If InStrRev(strFileName, "@") > 0 Then
            m_strFileName = Strings.Left(strFileName, InStrRev(strFileName, "@") - 1)
            m_strFileType = Mid(strFileName, InStrRev(strFileName, "@"))
        Else
            m_strFileName = IO.Path.GetFileNameWithoutExtension(strFileName)
            m_strFileType = IO.Path.GetExtension(strFileName)
        End If

        ' Blocks until a button handler disposes the form, so the flag and name are final when
        ' checked below.
        Me.ShowDialog()
        ' strFileName is ByRef and is rewritten only after a confirmed rename; cancel leaves it
        ' unchanged.
        If m_intCancelFlg = 0 Then
            strFileName = m_strFileName & m_strFileType
        End If

    End Sub

    Private Sub frmReName_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_intCancelFlg = 0
        txtFileName.Text = m_strFileName
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        m_intCancelFlg = 1
        Me.Dispose()
    End Sub

    Private Sub cmdReName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReName.Click

        ' An empty base name is refused, so the caller never gets a bare suffix.
        If TextNullConv(txtFileName.Text) = Nothing Then
            MessageBox.Show("ファイル名を入力してください", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtFileName.Focus()
            Exit Sub
        Else
            ' Only the base name changes; Init reattaches the saved suffix afterwards.
            m_strFileName = txtFileName.Text
            Me.Dispose()
        End If
    End Sub

End Class
