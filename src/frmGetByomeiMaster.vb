Imports System.Text

''' <summary>
''' Imports the disease master into 傷病名マスタ. The other master dialogs inherit it and set what
''' differs: the title, the table, its columns and the fields that go into them.
''' </summary>
Public Class frmGetByomeiMaster

    ' The table and its columns, the code first. Each record's code updates its row, or inserts one
    ' where there is none.
    Protected strTable As String = "傷病名マスタ"
    Protected strColumns() As String = {"レセ電算コード", "傷病名基本名称"}

    ''' <summary>
    ''' The values for strColumns from a record's fields, counted from 0: code 2 and name 5 in the
    ''' disease and modifier masters.
    ''' </summary>
    Protected Overridable Function Get_MasterValues(ByVal currentFields() As String) As String()
        Return New String() {currentFields(2), currentFields(5)}
    End Function

    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        '処理終了
        Me.Close()

    End Sub

    Private Sub cmdSansyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSansyo.Click
        Dim stPath As String
        stPath = Get_FileName(Me.Text, txtFileName.Text)
        ' An empty path leaves the current file name as it is.
        If stPath.Length > 0 Then
            txtFileName.Text = stPath
        End If

    End Sub

    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        Dim intWKaisu As Integer = 0
        Dim strWSet(strColumns.Length - 2) As String
        Dim strWParam(strColumns.Length - 1) As String
        Dim strSQL, strSQL2 As String
        Dim objWValues() As Object

        If txtFileName.Text.Length = 0 Then
            Exit Sub
        End If

        ' The code is @p0 and the other columns follow in order.
        For intWK As Integer = 0 To strColumns.Length - 1
            strWParam(intWK) = "@p" & intWK.ToString
            If intWK > 0 Then
                strWSet(intWK - 1) = strColumns(intWK) & "=" & strWParam(intWK)
            End If
        Next
        strSQL = "UPDATE " & strTable & " SET " & String.Join(",", strWSet) & " WHERE " & strColumns(0) & "=@p0"
        strSQL2 = "INSERT INTO " & strTable & " (" & String.Join(",", strColumns) & ") Values (" & String.Join(",", strWParam) & ")"

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            DB_Open_SQL()

            Using fields As New Microsoft.VisualBasic.FileIO.TextFieldParser(txtFileName.Text, Encoding.GetEncoding("Shift_JIS"))
                '区切り文字はコンマ
                fields.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                fields.SetDelimiters(",")

                While fields.EndOfData = False
                    ' An empty field is stored as NULL.
                    objWValues = Array.ConvertAll(Get_MasterValues(fields.ReadFields()), _
                        Function(strWValue) If(strWValue.Trim.Length = 0, DBNull.Value, CObj(strWValue.Trim)))
                    If Execute_Query(strSQL, 0, objWValues) <> 1 Then
                        Execute_Query(strSQL2, 0, objWValues)
                    End If

                    intWKaisu = intWKaisu + 1
                    lbCount.Text = intWKaisu.ToString("#,##0")
                    System.Windows.Forms.Application.DoEvents()
                End While
            End Using

            MessageBox.Show(intWKaisu.ToString & "件のマスタを更新しました。", "更新完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            'エラー発生
            Log_Write("エラー:" & Me.Text, ex.Message)
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub frmGetByomeiMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Forms.frmMain.Icon

    End Sub
End Class
