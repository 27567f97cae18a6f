''' <summary>
''' Builds a text report when the form loads, with one block per entry of the shared collection
''' p_colSUFile. Entries with ProcMode 0 are headed by FileName and list the split size and the
''' numbered part names. Any other ProcMode is headed by SplitFileName and lists FileName as the
''' single output. Entries whose Result is not 0 show ErrDescription instead.
''' </summary>
Public Class frmResult

    Private Sub frmResult_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer
        Dim j As Integer

        txtResult.Text = Nothing

        ' The loop runs from 1 to Count, so an empty collection leaves the report blank.
        For i = 1 To p_colSUFile.Count
            If p_colSUFile.Item(i).ProcMode = 0 Then
                txtResult.Text = txtResult.Text & p_colSUFile.Item(i).FileName & " ---> "
                If p_colSUFile.Item(i).Result = 0 Then
                    txtResult.Text = txtResult.Text & "成功" & vbCrLf & vbCrLf

                    ' FileSplitSize is divided by 1,000,000, so a value of 2500000 is shown as
                    ' 2.5MB.
                    txtResult.Text = txtResult.Text & "Split size:" & CStr(TextNumConv(p_colSUFile.Item(i).FileSplitSize) / 1000000) & "MB" & vbCrLf & vbCrLf

                    txtResult.Text = txtResult.Text & "Creating archives:" & vbCrLf
                    txtResult.Text = txtResult.Text & p_colSUFile.Item(i).SplitFileName & vbCrLf

                    For j = 1 To CInt(p_colSUFile.Item(i).FileCnt)
                        ' Each part name keeps SplitFileName up to its last dot and adds a
                        ' three-digit counter, so "data.zip" with FileCnt 2 lists data.001 and
                        ' data.002.
                        txtResult.Text = txtResult.Text & Strings.Left(p_colSUFile.Item(i).SplitFileName, InStrRev(p_colSUFile.Item(i).SplitFileName, ".") - 1) & "." & Strings.Right("000" & CStr(j), 3) & vbCrLf
                    Next
                Else
                    txtResult.Text = txtResult.Text & "失敗" & vbCrLf & vbCrLf
                    txtResult.Text = txtResult.Text & "Error:" & vbCrLf
                    txtResult.Text = txtResult.Text & p_colSUFile.Item(i).ErrDescription & vbCrLf
                End If
            Else
                txtResult.Text = txtResult.Text & p_colSUFile.Item(i).SplitFileName & " ---> "
                If p_colSUFile.Item(i).Result = 0 Then
                    txtResult.Text = txtResult.Text & "成功" & vbCrLf & vbCrLf

                    txtResult.Text = txtResult.Text & "Creating archives:" & vbCrLf
                    txtResult.Text = txtResult.Text & p_colSUFile.Item(i).FileName & vbCrLf
                Else
                    txtResult.Text = txtResult.Text & "失敗" & vbCrLf & vbCrLf
                    txtResult.Text = txtResult.Text & "Error:" & vbCrLf
                    txtResult.Text = txtResult.Text & p_colSUFile.Item(i).ErrDescription & vbCrLf
                End If
            End If

            ' A blank line separates each entry's block from the next.
            txtResult.Text = txtResult.Text & vbCrLf

        Next


    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Dispose()
    End Sub
End Class
