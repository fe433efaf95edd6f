Public Class frmOptionDB3

    ''' <summary>
    ''' Closes without writing anything, so the database setting keeps its value.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '処理終了
        Me.Close()

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        strDBFilename = txtDBName.Text
        Call Put_SysADO()
        strConnectionString = Create_Connection()
        Me.Close()

    End Sub

    Private Sub cmdSansyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSansyo.Click
        Using dlg As New OpenFileDialog
            dlg.Title = "データベースファイル"
            dlg.FileName = txtDBName.Text
            ' A cancelled dialog leaves the current file name as it is.
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                txtDBName.Text = dlg.FileName
            End If
        End Using

    End Sub

    Private Sub frmOptionDB3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Forms.frmMain.Icon
        txtDBName.Text = strDBFilename

    End Sub
End Class
