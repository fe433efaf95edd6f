''' <summary>
''' Imports the comment master into レセ電算マスタ, with the positions and widths where
''' Get_ReceMaster_Comment puts the data into the text.
''' </summary>
Public Class frmGetCommentMaster
    Inherits frmGetByomeiMaster

    Public Sub New()
        Me.Text = "コメントマスタ更新"
        strTable = "レセ電算マスタ"
        strColumns = New String() {"電算コード", "マスタ名称", "位置1", "桁1", "位置2", "桁2", "位置3", "桁3", "位置4", "桁4"}
    End Sub

    ''' <summary>
    ''' The code is fields 2, 3 and 4 joined (区分, パターン, 一連番号), the name field 6, and the four
    ''' (position, width) pairs fields 9 to 16.
    ''' </summary>
    Protected Overrides Function Get_MasterValues(ByVal currentFields() As String) As String()
        Return New String() {currentFields(2).Trim & currentFields(3).Trim & currentFields(4).Trim, currentFields(6), _
            currentFields(9), currentFields(10), currentFields(11), currentFields(12), _
            currentFields(13), currentFields(14), currentFields(15), currentFields(16)}
    End Function
End Class
