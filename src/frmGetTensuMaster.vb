''' <summary>
''' Imports the procedure master, or the device master, into レセ電算マスタ.
''' </summary>
Public Class frmGetTensuMaster
    Inherits frmGetByomeiMaster

    Public Sub New()
        Me.Text = "点数・特定器材マスタ更新"
        strTable = "レセ電算マスタ"
        strColumns = New String() {"電算コード", "マスタ名称", "単位"}
    End Sub

    ''' <summary>
    ''' Code 2, name 4 and unit name 9, at the same places in the procedure, drug and device masters.
    ''' </summary>
    Protected Overrides Function Get_MasterValues(ByVal currentFields() As String) As String()
        Return New String() {currentFields(2), currentFields(4), currentFields(9)}
    End Function
End Class
