''' <summary>
''' Imports the modifier master into 修飾語マスタ, from the same fields as the disease master.
''' </summary>
Public Class frmGetSyusyokuMaster
    Inherits frmGetByomeiMaster

    Public Sub New()
        Me.Text = "修飾語マスタ更新"
        strTable = "修飾語マスタ"
        strColumns = New String() {"レセ電算修飾語コード", "修飾語名称"}
    End Sub
End Class
