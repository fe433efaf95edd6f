''' <summary>
''' A version-information dialog: its labels are filled when it loads, and it closes when OK is
''' clicked.
''' </summary>
Public Class frmAbout2

    Private Sub frmAbout2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Title, version and copyright come from the program's assembly.
        Me.Text = My.Application.Info.Title & " のバージョン情報"
        lbTitle.Text = My.Application.Info.Title
        lbVersion.Text = "バージョン " & My.Application.Info.Version.ToString
        lbCopyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
