''' <summary>
''' Imports the drug master into レセ電算マスタ, from the same fields as the procedure master.
''' </summary>
Public Class frmGetDrugMaster
    Inherits frmGetTensuMaster

    Public Sub New()
        Me.Text = "医薬品マスタ更新"
    End Sub
End Class
