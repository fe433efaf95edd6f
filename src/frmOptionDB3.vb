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
        Dim stPath As String
        stPath = Get_FileName("データベースファイル", txtDBName.Text)
        ' An empty path leaves the current file name as it is.
        If stPath.Length > 0 Then
            txtDBName.Text = stPath
        End If

    End Sub

    Private Sub frmOptionDB3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Forms.frmMain.Icon
        txtDBName.Text = strDBFilename

    End Sub
End Class
