''' <summary>
''' Options dialog for a default folder and a save-data choice held in shared variables: loading
''' copies them into the controls, browsing can replace the folder text, and saving writes the
''' controls back and calls Put_Sys before closing.
''' </summary>
Public Class frmOption

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '処理終了
        Me.Close()

    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        strDefaultPath = txtForderName.Text

        ' If no option button is checked, intSaveDataFlag keeps its previous value.
        If optData1.Checked = True Then
            intSaveDataFlag = 1
        ElseIf optData2.Checked = True Then
            intSaveDataFlag = 2
        ElseIf optData3.Checked = True Then
            intSaveDataFlag = 3
        ElseIf optData4.Checked = True Then
            intSaveDataFlag = 4
        End If

        ' Put_Sys is called only after both the path and the flag have been updated.
        Call Put_Sys()
        Me.Close()

    End Sub

    Private Sub cmdSansyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSansyo.Click
        Dim stPath As String
        stPath = Get_Forder("レセプト電算が保存されているフォルダー", Get_AppPath2())
        ' An empty result leaves the current folder text unchanged.
        If stPath.Length > 0 Then
            txtForderName.Text = stPath
        End If
     
    End Sub

    Private Sub frmOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Forms.frmMain.Icon
        txtForderName.Text = strDefaultPath

        ' A flag outside 1 to 4 checks no option button here.
        If intSaveDataFlag = 1 Then
            optData1.Checked = True
        ElseIf intSaveDataFlag = 2 Then
            optData2.Checked = True
        ElseIf intSaveDataFlag = 3 Then
            optData3.Checked = True
        ElseIf intSaveDataFlag = 4 Then
            optData4.Checked = True
        End If


    End Sub
End Class
