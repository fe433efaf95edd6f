' Imports a comma-separated Shift_JIS claim file into database tables for patients, insurance,
' diagnoses and treatments, and keeps two settings in an ini file. Put_File_Data reads the file
' once, record by record, and passes values to Put_PatientData, Put_HokenData, Put_ByomeiData and
' Put_SinryoData. Those build SQL text with Get_SqlString and Get_SqlNumber and run it through
' Execute_Query. Name lookups in the master tables call Execute_Query2 and then read the shared
' reader sqlDataRdr2. Get_File_Head reads only the first record of a file, and Get_Sys and Put_Sys
' move strDefaultPath and intSaveDataFlag between the ini file and memory.
Option Strict Off
Option Explicit On

Imports System.Text
Imports System.Data.SqlServerCe

Module basEReceSave
	
    ''' <summary>
    ''' Filled by Get_Sys from key DefaultPath in section Option and written back unchanged by
    ''' Put_Sys.
    ''' </summary>
    Public strDefaultPath As String = ""
    ''' <summary>
    ''' Parsed from key SaveData in section Option by Get_Sys, where the default is 1, and written
    ''' back as text by Put_Sys.
    ''' </summary>
    Public intSaveDataFlag As Integer = 0
	
    ''' <summary>
    ''' Returns fields 1, 6 and 7 of the file's first record, trimmed and joined with commas, when
    ''' that record is an IR record. For example, IR,a,b,c,d,e,f,g gives a,f,g. Any other first
    ''' record returns an empty string, and so does any exception, such as a missing file or an IR
    ''' record with fewer than eight fields.
    ''' </summary>
    Public Function Get_File_Head(ByVal strWFile As String) As String
        Dim Str As String = ""
        Dim fields As Microsoft.VisualBasic.FileIO.TextFieldParser
        Dim currentFields() As String
		
        Try
			
            ' The cursor is reset after the Try block, so the wait cursor goes away on both
            ' success and error.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			
            ' The file is read as Shift_JIS, the same encoding Put_File_Data uses.
            fields = New Microsoft.VisualBasic.FileIO.TextFieldParser(strWFile, System.Text.Encoding.GetEncoding("Shift_JIS"))
            '区切り文字はコンマ
            fields.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            fields.SetDelimiters(",")
			
            While fields.EndOfData = False
                'データを読み込む
                currentFields = fields.ReadFields()
                If currentFields.Length > 0 Then
					
                    If currentFields(0) = "IR" Then
                        Str = currentFields(1).Trim & "," & currentFields(6).Trim & "," & currentFields(7).Trim
                    Else
						
                        Str = ""
                    End If
                End If
				
                System.Windows.Forms.Application.DoEvents()
                ' The loop body runs at most once, so only the first record is read.
                Exit While
            End While
			
        Catch ex As Exception
            'エラー発生
			
            Str = ""
        End Try
        ' fields is still Nothing when the parser constructor threw, so Close is called only on a
        ' parser that was created.
        If fields IsNot Nothing Then fields.Close()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
        Return Str
    End Function
	
	
    ''' <summary>
    ''' With intWKubun = 1 this looks up 傷病名マスタ by レセ電算コード and returns 傷病名基本名称. With any other value
    ''' it looks up 修飾語マスタ by レセ電算修飾語コード and returns 修飾語名称. It returns an empty string when no row
    ''' matches or the name is NULL, and Put_ByomeiData treats that as "no name found".
    ''' </summary>
    Public Function Get_ReceMaster_Byomei(ByVal strWWReceCode As String, ByVal intWKubun As Integer) As String
		
        Dim intRet As Integer
        Dim strWReceByomei As String = ""
        Dim strSQL As String
		
        If intWKubun = 1 Then
            strSQL = "SELECT * FROM 傷病名マスタ WHERE レセ電算コード='" & Get_SqlString(strWWReceCode) & "'"
			
        Else
            strSQL = "SELECT * FROM 修飾語マスタ WHERE レセ電算修飾語コード='" & Get_SqlString(strWWReceCode) & "'"
			
        End If
		
        'DBデータレーダ取得
		
        intRet = Execute_Query2(strSQL, 1)
		
        ' Execute_Query2 is not checked here, so this test on the shared reader is what decides
        ' whether a row was found.
        If sqlDataRdr2 IsNot Nothing AndAlso sqlDataRdr2.HasRows Then 'データがある時実行
			
            While sqlDataRdr2.Read
                If intWKubun = 1 Then
				
                    If Not IsDBNull(sqlDataRdr2("傷病名基本名称")) Then
                        strWReceByomei = sqlDataRdr2("傷病名基本名称").ToString.Trim
                    End If
                Else
                    If Not IsDBNull(sqlDataRdr2("修飾語名称")) Then
                        strWReceByomei = sqlDataRdr2("修飾語名称").ToString.Trim
                    End If
                End If
				
                System.Windows.Forms.Application.DoEvents()
                ' Only the first matching row is used.
                Exit While
				
            End While
        End If
		
        Return strWReceByomei
    End Function
	
    ''' <summary>
    ''' Builds display text for a comment code by writing strWWData into the master name (マスタ名称) at
    ''' up to four places. Each 位置n is a 1-based position and each 桁n is a length. strWWData is used
    ''' from its start, piece after piece. The result is empty when no master row exists or on any
    ''' exception, including strWWData being shorter than the lengths need or a non-numeric
    ''' position. When a row exists but its name is empty, strWWData is returned unchanged.
    ''' </summary>
    Public Function Get_ReceMaster_Comment(ByVal strWWReceCode As String, ByVal strWWData As String) As String
		
        Dim intRet As Integer
        Dim strWString As String = ""
        Dim strWReceName As String = ""
        Dim strSQL As String
        Dim intWK As Integer = 0
        Dim intWK2_1 As Integer = 0
        Dim intWK2_2 As Integer = 0
        Dim intWK2_3 As Integer = 0
        Dim intWK2_4 As Integer = 0
        Dim intWK3_1 As Integer = 0
        Dim intWK3_2 As Integer = 0
        Dim intWK3_3 As Integer = 0
        Dim intWK3_4 As Integer = 0
		
        Try
			
			
            strSQL = "SELECT * FROM レセ電算マスタ WHERE 電算コード='" & Get_SqlString(strWWReceCode) & "'"
			
            'DBデータレーダ取得
			
            intRet = Execute_Query2(strSQL, 1)
			
            If sqlDataRdr2 IsNot Nothing AndAlso sqlDataRdr2.HasRows Then 'データがある時実行
				
                While sqlDataRdr2.Read
					
                    If Not IsDBNull(sqlDataRdr2("マスタ名称")) Then
                        strWReceName = sqlDataRdr2("マスタ名称").ToString.Trim
                    End If
					
                    If Not IsDBNull(sqlDataRdr2("位置1")) Then
                        ' Columns that are NULL leave their value at 0. A position of 0 means that
                        ' slot and all later slots are skipped.
                        intWK3_1 = Integer.Parse(sqlDataRdr2("位置1").ToString.Trim)
                    End If
                    If Not IsDBNull(sqlDataRdr2("桁1")) Then
                        intWK2_1 = Integer.Parse(sqlDataRdr2("桁1").ToString.Trim)
                    End If
					
                    If Not IsDBNull(sqlDataRdr2("位置2")) Then
                        intWK3_2 = Integer.Parse(sqlDataRdr2("位置2").ToString.Trim)
                    End If
                    If Not IsDBNull(sqlDataRdr2("桁2")) Then
                        intWK2_2 = Integer.Parse(sqlDataRdr2("桁2").ToString.Trim)
                    End If
					
                    If Not IsDBNull(sqlDataRdr2("位置3")) Then
                        intWK3_3 = Integer.Parse(sqlDataRdr2("位置3").ToString.Trim)
                    End If
                    If Not IsDBNull(sqlDataRdr2("桁3")) Then
                        intWK2_3 = Integer.Parse(sqlDataRdr2("桁3").ToString.Trim)
                    End If
					
                    If Not IsDBNull(sqlDataRdr2("位置4")) Then
                        intWK3_4 = Integer.Parse(sqlDataRdr2("位置4").ToString.Trim)
                    End If
                    If Not IsDBNull(sqlDataRdr2("桁4")) Then
                        intWK2_4 = Integer.Parse(sqlDataRdr2("桁4").ToString.Trim)
                    End If
					
                    System.Windows.Forms.Application.DoEvents()
                    Exit While
					
                End While
				
                ' strWString is still empty when no row was found, because this block runs only
                ' inside the HasRows check.
                If strWReceName.Length = 0 Then
                    strWString = strWWData
                Else
                    strWString = strWReceName
                    intWK = 0
                    If intWK3_1 > 0 Then
                        ' The Mid statement replaces characters in place and never changes the
                        ' length of the string. For example, name ABCDEFGH with 位置1=3, 桁1=2,
                        ' 位置2=6, 桁2=2 and data 1234 becomes AB12EFGH and then AB12E34H.
                        Mid(strWString, intWK3_1, intWK2_1) = strWWData.Substring(intWK, intWK2_1)
						
                        ' intWK moves past the characters already used, so the next slot takes the
                        ' following part of strWWData.
                        intWK = intWK + intWK2_1
                        If intWK3_2 > 0 Then
                            Mid(strWString, intWK3_2, intWK2_2) = strWWData.Substring(intWK, intWK2_2)
							
                            intWK = intWK + intWK2_2
                            If intWK3_3 > 0 Then
                                Mid(strWString, intWK3_3, intWK2_3) = strWWData.Substring(intWK, intWK2_3)
								
                                intWK = intWK + intWK2_3
                                If intWK3_4 > 0 Then
                                    Mid(strWString, intWK3_4, intWK2_4) = strWWData.Substring(intWK, intWK2_4)
									
                                    intWK = intWK + intWK2_4
                                End If
                            End If
                        End If
                    End If
					
                End If
            End If
        Catch ex As Exception
            'エラー発生
			
            strWString = ""
        End Try
		
        Return strWString
    End Function
	
    ''' <summary>
    ''' Returns "name,unit" from レセ電算マスタ for a code. A NULL unit gives "name," and no matching row
    ''' gives an empty string. Put_SinryoData splits this result on the comma.
    ''' </summary>
    Public Function Get_ReceMaster_Tensu(ByVal strWWReceCode As String) As String
		
        Dim intRet As Integer
        Dim strWString As String = ""
		
        Dim strSQL As String = "SELECT * FROM レセ電算マスタ WHERE 電算コード='" & Get_SqlString(strWWReceCode) & "'"
		
        'DBデータレーダ取得
        intRet = Execute_Query2(strSQL, 1)
		
        If sqlDataRdr2 IsNot Nothing AndAlso sqlDataRdr2.HasRows Then 'データがある時実行
			
            While sqlDataRdr2.Read
                If Not IsDBNull(sqlDataRdr2("マスタ名称")) Then
                    strWString = sqlDataRdr2("マスタ名称").ToString.Trim
                End If
				
                If Not IsDBNull(sqlDataRdr2("単位")) Then
                    strWString = strWString & "," & sqlDataRdr2("単位").ToString.Trim
                Else
                    strWString = strWString & ","
                End If
				
                System.Windows.Forms.Application.DoEvents()
                Exit While
            End While
			
        End If
		
        Return strWString
    End Function
	
    ''' <summary>
    ''' Loads the two Option settings from the file named by Get_IniFileName using the Win32
    ''' GetPrivateProfileString call. DefaultPath falls back to basNetKyoutuu.Get_AppPath2. SaveData
    ''' falls back to 1, and Integer.Parse throws if the stored value is not an integer. It always
    ''' returns 0.
    ''' </summary>
    Public Function Get_Sys() As Integer
        Dim iRetValue As Integer
        Dim bfStr As New StringBuilder

        ' The capacity is passed as the buffer size, so a longer ini value is cut to fit the
        ' buffer.
        bfStr.Capacity = 256
		
        Dim strPath As String = Get_IniFileName()

        iRetValue = GetPrivateProfileString("Option", "DefaultPath", basNetKyoutuu.Get_AppPath2, bfStr, bfStr.Capacity, strPath)
        strDefaultPath = bfStr.ToString

        ' The same builder is reused, and the second call writes its value over the first one,
        ' which was already copied out.
        iRetValue = GetPrivateProfileString("Option", "SaveData", "1", bfStr, bfStr.Capacity, strPath)
        intSaveDataFlag = Integer.Parse(bfStr.ToString)

        Return 0
    End Function


    ''' <summary>
    ''' Inserts or updates one 患者病名 row for a patient. The stored name comes from master names when
    ''' they are found, and the modifier codes in strWWSyusyoku fill the code slots around the main
    ''' code. It returns 1 when the UPDATE matched one row and 0 otherwise. It has no Try block, so
    ''' parse errors here reach the handler in Put_File_Data and stop the import.
    ''' </summary>
    Public Function Put_ByomeiData(ByVal strWWPTCode As String, ByVal strWWCode As String, ByVal strWWkaishi As String, ByVal strWWTenki As String, ByVal strWWSyusyoku As String, ByVal strWWBName As String, ByVal strWWSyuFlag As String) As Integer
		
        Dim intRet As Integer
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
		
		
        Dim intWK As Integer
		
        Dim strWSyuFlag As String = "0"
        Dim strWBName As String = "NULL"
        Dim strWKaishi As String = "NULL"
        Dim strWTenki As String = "0"
		
        Dim intWWSlot As Integer = 0
        Dim intWWSuffixCount As Integer = 0
        Dim strWString As String = ""
		
        ' The slot arrays use indexes 1 to 6 only. Prefixes, the main code and suffixes together
        ' must fit in six slots, or the index goes out of range.
        Dim strWSuffixCode(6) As String
        Dim strWSlotCode(6) As String
		
        Dim strWPrefixCode(6) As String
        Dim strWSlotName(6) As String
		
        Dim intWWPrefixCount As Integer = 0
        For intWK = 1 To 6
            strWSlotCode(intWK) = "NULL"
            strWPrefixCode(intWK) = ""
            strWSlotName(intWK) = ""
            strWSuffixCode(intWK) = ""
        Next
		
        ' Only the exact value 01 marks the main diagnosis. Any other value, including an empty
        ' one, stores 0.
        If strWWSyuFlag.Length > 0 AndAlso strWWSyuFlag = "01" Then
            strWSyuFlag = "1"
        End If
		
        If strWWBName.Length > 0 Then
            strWBName = "'" & Get_SqlString(strWWBName) & "'"
        End If
		
        If strWWkaishi.Length > 0 Then
            strWKaishi = "'" & Get_SqlString(basNetKyoutuu.ConvertDate_Receden(strWWkaishi, 6)) & "'"
        End If
		
        If strWWTenki.Length > 0 Then
            ' strWWTenki is one of 0 to 3 or empty when called from Put_File_Data. Empty keeps the
            ' default 0, and a non-numeric value makes Get_SqlNumber throw.
            strWTenki = Get_SqlNumber(strWWTenki)
        End If
		
        If strWWSyusyoku.Length > 0 Then
            ' strWWSyusyoku is read as fixed four-character codes, in order. Codes of 8000 or more
            ' are suffixes and lower ones are prefixes, so 12348001 gives prefix 1234 and suffix
            ' 8001. A length that is not a multiple of four, or a piece that is not numeric,
            ' throws.
            For intWK = 0 To strWWSyusyoku.Length - 1 Step 4
                strWString = strWWSyusyoku.Substring(intWK, 4)
				
                If Integer.Parse(strWString) >= 8000 Then
                    intWWSuffixCount = intWWSuffixCount + 1
                    strWSuffixCode(intWWSuffixCount) = strWString
                Else
                    intWWPrefixCount = intWWPrefixCount + 1
                    strWPrefixCode(intWWPrefixCount) = strWString
                End If
            Next
			
        End If
		
        ' The slot order is all prefixes, then the main code, then all suffixes, each in the order
        ' it appears in the file.
        intWWSlot = 1
		
        If intWWPrefixCount > 0 Then
            For intWK = 1 To intWWPrefixCount
				
                strWSlotCode(intWWSlot) = "'" & strWPrefixCode(intWK) & "'"
                ' Modifier names use the 修飾語マスタ lookup, selected by kubun 2, and the main code
                ' uses the 傷病名マスタ lookup, selected by kubun 1.
                strWSlotName(intWWSlot) = Get_ReceMaster_Byomei(strWPrefixCode(intWK), 2)
                intWWSlot = intWWSlot + 1
            Next
        End If
		
        strWSlotCode(intWWSlot) = "'" & Get_SqlString(strWWCode) & "'"
		
        strWSlotName(intWWSlot) = Get_ReceMaster_Byomei(strWWCode, 1)
        intWWSlot = intWWSlot + 1
		
		
        If intWWSuffixCount > 0 Then
            For intWK = 1 To intWWSuffixCount
                strWSlotCode(intWWSlot) = "'" & strWSuffixCode(intWK) & "'"
                strWSlotName(intWWSlot) = Get_ReceMaster_Byomei(strWSuffixCode(intWK), 2)
                intWWSlot = intWWSlot + 1
            Next
        End If
		
        ' For any code other than 0000999, a master name found for slot 1 makes the joined names
        ' of all six slots replace the name from the file. For example, prefix A, main B and
        ' suffix C give ABC. When slot 1 has no name, the file's name is kept.
        If strWWCode <> "0000999" Then
            If strWSlotName(1).Length > 0 Then
                strWBName = "'" & Get_SqlString(strWSlotName(1) & strWSlotName(2) & strWSlotName(3) & strWSlotName(4) & strWSlotName(5) & strWSlotName(6)) & "'"
            End If
        End If
		
        ' Only slots 1 to 5 are written to the code columns, although slot 6 still adds to the
        ' joined name.
        strSQL = "INSERT INTO 患者病名 (患者番号,主病名,開始日,転帰,病名,病名コード1,病名コード2,病名コード3,病名コード4,病名コード5) Values ('" & Get_SqlString(strWWPTCode) & "'," & strWSyuFlag & "," & strWKaishi & "," & strWTenki & "," & strWBName & "," & strWSlotCode(1) & "," & strWSlotCode(2) & "," & strWSlotCode(3) & "," & strWSlotCode(4) & "," & strWSlotCode(5) & ")"
		
        ' The row is found by patient, start date and the final name. The name may be the joined
        ' master name, so a change in the master names or the start date makes the record count as
        ' a new one.
        strSQL2 = "UPDATE 患者病名 SET 主病名=" & strWSyuFlag & ",開始日=" & strWKaishi & ",転帰=" & strWTenki & ",病名=" & strWBName & ",病名コード1=" & strWSlotCode(1) & ",病名コード2=" & strWSlotCode(2) & ",病名コード3=" & strWSlotCode(3) & ",病名コード4=" & strWSlotCode(4) & ",病名コード5=" & strWSlotCode(5) & " WHERE 患者番号='" & Get_SqlString(strWWPTCode) & "' AND 開始日" & If(strWKaishi = "NULL", " IS NULL", "=" & strWKaishi) & " AND 病名" & If(strWBName = "NULL", " IS NULL", "=" & strWBName)
		
		
        ' Update first, and insert when the update does not report exactly one row. A diagnosis
        ' with no start date or no name is matched with IS NULL, so it is not added again on the
        ' next import.
        intRet = Execute_Query(strSQL2, 0)
        ' The INSERT path does not set a return value, so the function returns 0 there.
        If intRet = 1 Then
            Put_ByomeiData = 1
        Else
            intRet = Execute_Query(strSQL, 0)
            If intRet = -1 Then
				
            End If
		End If
		
    End Function

    ''' <summary>
    ''' Reads a whole file and writes its records, showing the number of RE records when it
    ''' finishes. Any exception stops the rest of the file, is written to the log with the patient
    ''' number and record type, and is shown in a message box. The function returns 0 in every case.
    ''' </summary>
    Public Function Put_File_Data(ByVal strWFile As String) As Integer
        Dim intRet As Integer
        Dim intStament As Integer = 0
		
        Dim strWPTCode As String = ""
        Dim strWTenki As String = ""
		
        Dim strWRecordType As String
		
        Dim strSQL_CO As String = ""
		
        ' Replaced by 1 or 2 at each RE record, and this value goes into 入外区分 of every treatment
        ' row.
        Dim strWWKubun As String = "外来"
        Dim strWWHokenNumber As String = ""
        Dim strWWKigo As String = ""
        Dim strWWBango As String = ""
        Dim strWWKohi1FNumber As String = ""
        Dim strWWKohi1JNumber As String = ""
		
        Dim strWWshinryoKaisi As String = ""
        Dim strWWshinryoSyuryo As String = ""
		
        Dim intWWcount As Integer = 0
        Dim intWWcount2 As Integer = 0
		
        Dim strWWShinryoDay As String = ""
		
        Dim intWK As Integer = 0
        Dim intWKaisu As Integer = 0
        Dim intWK2 As Integer = 0
        Dim intWK3 As Integer = 0
		
		
        Dim strWShinryoTuki As String = ""
		
        ' The number of CO lines held for the current group. While it is above zero, the loop
        ' keeps running after the end of the file so the held lines can be written.
        Dim intZenkai As Integer = 0
        Dim intWcount As Integer = 0
		
        ' Hold the CO lines of the current group at indexes 1 to 5, so a group can hold at most
        ' five.
        Dim strWRenNum(5) As String
        Dim strWSyubetu(5) As String
        Dim strWCode(5) As String
        Dim strWName(5) As String
        Dim strWSuryo(5) As String
        Dim strWTensu(5) As String
		
        ' Counts per day of the month, indexes 1 to 31, taken from the group's first non-CO line
        ' and used when the held CO lines are written.
        Dim intWDayKaisu(31) As Integer
		
        Dim intWDayKaisuFlag As Integer = 0
		
        Dim strWZaiNumber As String = ""
		
        Dim fields As Microsoft.VisualBasic.FileIO.TextFieldParser
        Dim currentFields() As String
		
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            intRet = DB_Open_SQL()
            intRet = DB_Open_SQL2()
			
            fields = New Microsoft.VisualBasic.FileIO.TextFieldParser(strWFile, System.Text.Encoding.GetEncoding("Shift_JIS"))
            '区切り文字はコンマ
            fields.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            fields.SetDelimiters(",")
			
            ' One pass over the file as a state machine. IR sets the month, RE starts a patient,
            ' HO and KO hold insurance values, SY lines store diagnoses, and SI/IY/TO/CO lines
            ' store treatments. Other record types are ignored.
            ' Held CO lines are written when the next group starts. A patient's last group ends at
            ' the next RE or at the end of the file instead, so there an empty treatment line that
            ' starts a group is read first, which writes them.
            While fields.EndOfData = False OrElse intZenkai > 0
                'データを読み込む
                If intZenkai > 0 AndAlso (fields.EndOfData OrElse fields.PeekChars(3) = "RE,") Then
                    ' The made-up line has 44 fields. Field 1 is 0, so it is not empty and starts
                    ' a new group, which writes the held CO lines. Every day field is empty, so
                    ' the line adds no row of its own.
                    currentFields = ("SI,0" & New String(","c, 42)).Split(","c)
                Else
                    currentFields = fields.ReadFields()
                End If
                If currentFields.Length > 0 Then
                    strWRecordType = currentFields(0)
					
                    If currentFields(0) = "IR" Then
                        ' The month comes from IR field 7 with 01 appended. strWShinryoTuki is the
                        ' first eight characters of the converted date, and a two-digit day number
                        ' is appended to it to make each treatment date.
                        strWWshinryoKaisi = basNetKyoutuu.ConvertDate_Receden(currentFields(7).Trim & "01", 6)
                        strWWshinryoSyuryo = basNetKyoutuu.Get_GetumatuDay(strWWshinryoKaisi)
                        strWShinryoTuki = strWWshinryoKaisi.Substring(0, 8)
                    ElseIf currentFields(0) = "RE" Then
                        ' intWWcount = 1 means this patient's insurance is not yet written.
                        ' intWWcount2 = 0 makes the next treatment line run the delete and restart
                        ' group numbering.
                        intWWcount = 1
                        intWWcount2 = 0
                        ' RE field 13 is the patient number, fields 4, 5 and 6 are name, sex and
                        ' birth date, and field 8 chooses 入外区分.
                        strWPTCode = currentFields(13).Trim
                        intWKaisu = intWKaisu + 1
						
                        ' intWKaisu counts RE records and is shown both here and in the final
                        ' message.
                        My.Forms.frmMain.lbCount.Text = intWKaisu.ToString("#,##0")
						
                        If currentFields(8).Trim.Length = 0 Then
                            strWWKubun = "2"
                        Else
                            strWWKubun = "1"
                        End If
						
                        intRet = Put_PatientData(strWPTCode, currentFields(4).Trim, currentFields(5).Trim, currentFields(6).Trim)
						
                        strWZaiNumber = ""
                        ' HO and KO values belong to one patient.
                        strWWHokenNumber = ""
                        strWWKigo = ""
                        strWWBango = ""
                        strWWKohi1FNumber = ""
                        strWWKohi1JNumber = ""
                    ElseIf currentFields(0) = "KO" Then
                        strWWKohi1FNumber = currentFields(1).Trim
                        strWWKohi1JNumber = currentFields(2).Trim
                    ElseIf currentFields(0) = "HO" Then
                        strWWHokenNumber = currentFields(1).Trim
                        strWWKigo = currentFields(2).Trim
                        strWWBango = currentFields(3).Trim
                    ElseIf currentFields(0) = "KH" Then
                    ElseIf currentFields(0) = "SY" Then
                        ' Insurance is written on the patient's first SY line. HO and KO lines
                        ' must come before it to be stored, and a patient with no SY line gets no
                        ' insurance row.
                        If intWWcount = 1 Then
                            intRet = Put_HokenData(strWPTCode, strWWHokenNumber, strWWKigo, strWWBango, strWWKohi1FNumber, strWWKohi1JNumber)
                            intWWcount = 0
                        End If
						
                        ' Outcome codes 1 to 4 become 0 to 3. Any other value leaves an empty
                        ' string, which Put_ByomeiData stores as 0.
                        strWTenki = ""
                        If currentFields(3).Trim = "1" Then
                            strWTenki = "0"
                        ElseIf currentFields(3).Trim = "2" Then
                            strWTenki = "1"
                        ElseIf currentFields(3).Trim = "3" Then
                            strWTenki = "2"
                        ElseIf currentFields(3).Trim = "4" Then
                            strWTenki = "3"
                        End If
						
                        intRet = Put_ByomeiData(strWPTCode, currentFields(1).Trim, currentFields(2).Trim, strWTenki, currentFields(4).Trim, currentFields(5).Trim, currentFields(6).Trim)
                    ElseIf currentFields(0) = "SI" OrElse currentFields(0) = "IY" OrElse currentFields(0) = "TO" OrElse currentFields(0) = "CO" Then
							
                        ' A patient's first treatment line deletes that patient's rows for the
                        ' claim month with the same 区分, insurer number and first public-expense
                        ' number. Put_SinryoData only inserts, so this delete is what lets the
                        ' same file be imported again without duplicating rows. Put_SinryoData
                        ' stores an empty number as NULL, so its condition is IS NULL.
                        If intWWcount2 = 0 Then
                            strSQL_CO = "DELETE FROM 患者診療 WHERE 患者番号='" & Get_SqlString(strWPTCode) & "' AND 入外区分='" & strWWKubun & "' AND 診療日 Between '" & Get_SqlString(strWWshinryoKaisi) & "' And '" & Get_SqlString(strWWshinryoSyuryo) & "' AND " & If(strWWHokenNumber.Length > 0, "保険者番号='" & Get_SqlString(strWWHokenNumber) & "'", "保険者番号 IS NULL") & " AND " & If(strWWKohi1FNumber.Length > 0, "第1公費負担者番号='" & Get_SqlString(strWWKohi1FNumber) & "'", "第1公費負担者番号 IS NULL")
								
                            intRet = Execute_Query(strSQL_CO, 0)
								
                            ' The group buffers are cleared for the new patient.
                            intZenkai = 0
                            For intWK = 1 To 5
                                strWRenNum(intWK) = ""
                                strWSyubetu(intWK) = ""
                                strWCode(intWK) = ""
                                strWName(intWK) = ""
                                strWSuryo(intWK) = ""
                                strWTensu(intWK) = ""
									
                                For intWK2 = 1 To 31
                                    intWDayKaisu(intWK2) = 0
                                Next
									
                            Next
                            intWDayKaisuFlag = 0
                        End If
							
							
                        ' A non-empty field 1 starts a new group (剤). An empty field 1 continues
                        ' the current group, so its lines share intWWcount2 and go on with
                        ' intWcount.
                        If currentFields(1).Trim.Length <> 0 Then
                            intWWcount2 = intWWcount2 + 1
                            intWcount = 0
								
                            If intZenkai > 0 Then
                                ' The held lines belong to the group that just ended. When group 3
                                ' starts, for example, intWWcount2 becomes 3 and the comments are
                                ' written with 剤番号 2.
                                strWZaiNumber = (intWWcount2 - 1).ToString
									
                                For intWK2 = 1 To intZenkai
                                    ' When the ended group had no non-CO line, each comment is
                                    ' written once, on day 01 of the month with count 1. Otherwise
                                    ' it is written once for each day that has a count above zero,
                                    ' with that count. Both cases use the group's point value in
                                    ' strWTensu(1).
                                    If intWDayKaisuFlag = 0 Then
											
                                        strWWShinryoDay = strWShinryoTuki & "01"
											
                                        intRet = Put_SinryoData(strWPTCode, strWZaiNumber, strWSyubetu(intWK2).Trim, strWRenNum(intWK2).Trim, _
                                        strWCode(intWK2).Trim, strWName(intWK2), strWSuryo(intWK2), "1", _
                                        strWTensu(1), strWWShinryoDay, strWWHokenNumber, strWWKohi1FNumber, strWWKubun)
                                    Else
                                        For intWK3 = 1 To 31
                                            If intWDayKaisu(intWK3) > 0 Then
                                                strWWShinryoDay = strWShinryoTuki & intWK3.ToString("00")
													
                                                intRet = Put_SinryoData(strWPTCode, strWZaiNumber, strWSyubetu(intWK2).Trim, strWRenNum(intWK2).Trim, _
                                                strWCode(intWK2).Trim, strWName(intWK2), strWSuryo(intWK2), intWDayKaisu(intWK3).ToString.Trim, _
                                                strWTensu(1), strWWShinryoDay, strWWHokenNumber, strWWKohi1FNumber, strWWKubun)
                                            End If
                                        Next
                                            
                                    End If
                                Next
									
                            End If
								
                            ' The buffers are cleared only after the previous group's comments are
                            ' written, so the new group starts empty.
                            intZenkai = 0
                            For intWK = 1 To 5
                                strWRenNum(intWK) = ""
                                strWSyubetu(intWK) = ""
                                strWCode(intWK) = ""
                                strWName(intWK) = ""
                                strWSuryo(intWK) = ""
                                strWTensu(intWK) = ""
									
                                For intWK2 = 1 To 31
                                    intWDayKaisu(intWK2) = 0
                                Next
                            Next
                            intWDayKaisuFlag = 0
                        End If
							
                        ' intWcount is the 1-based position of the line inside its group and
                        ' becomes 剤内連番.
                        intWcount = intWcount + 1
                            
                        If currentFields(0) = "CO" Then
                            intZenkai = intZenkai + 1
								
                            ' A CO line is only held here. Field 4 is kept as the data that
                            ' Put_SinryoData fills into the comment text, and the quantity is
                            ' fixed at 1.
                            strWSyubetu(intZenkai) = currentFields(1).Trim
                            strWRenNum(intZenkai) = intWcount.ToString
                            strWCode(intZenkai) = currentFields(3).Trim
                            strWName(intZenkai) = currentFields(4).Trim
                            strWSuryo(intZenkai) = "1"
                        Else
                            ' Only the first non-CO line of a group sets strWTensu(1) and the
                            ' day counts that the group's held comments use. A non-numeric count
                            ' makes Integer.Parse throw.
                            If intWDayKaisuFlag = 0 Then
                                strWTensu(1) = currentFields(5).Trim
                                For intWK2 = 13 To 43
                                    If currentFields(intWK2).Trim.Length > 0 Then
                                        intWDayKaisu(intWK2 - 12) = Integer.Parse(currentFields(intWK2).Trim)
                                    End If
                                Next
									
                                intWDayKaisuFlag = 1
									
                                ' This value is replaced before it is next read, because a group
                                ' start sets strWZaiNumber again.
                                strWZaiNumber = intWWcount2.ToString.Trim
                            End If
								
                            ' Fields 13 to 43 are days 1 to 31. Each non-empty field gives one
                            ' row, so field 17 gives day 05 with the field's value as the count.
                            For intWK = 13 To 43
									
                                If currentFields(intWK).Trim.Length <> 0 Then
                                    strWWShinryoDay = strWShinryoTuki & (intWK - 12).ToString("00")
										
                                    ' An empty name makes Put_SinryoData take the name from the
                                    ' master. Field 4 is passed as the quantity and field 5 as the
                                    ' points.
                                    intRet = Put_SinryoData(strWPTCode, intWWcount2.ToString, currentFields(1).Trim, intWcount.ToString, _
                                    currentFields(3).Trim, "", currentFields(4).Trim, currentFields(intWK).Trim, _
                                    currentFields(5).Trim, strWWShinryoDay, strWWHokenNumber, strWWKohi1FNumber, strWWKubun)
                                End If
									
                            Next
                        End If
                    Else
                        intStament = 0
                    End If
                    
                End If
				
                System.Windows.Forms.Application.DoEvents()
            End While
			
            MessageBox.Show(intWKaisu.ToString & "件のデータを保存しました。", "保存完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            'エラー発生
			
            intStament = 0
            ' strWRecordType holds the type of the record that was being handled when the error
            ' happened.
            intRet = Log_Write("エラー:Put_FileData", "患者番号=" & strWPTCode & "の" & strWRecordType & "で " & ex.Message)
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        If fields IsNot Nothing Then fields.Close()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
        Return intStament
		
    End Function
	
	
    ''' <summary>
    ''' Inserts or updates the single 患者保険 row of a patient, keyed only by patient number. Each
    ''' empty value is stored as NULL, and an UPDATE also writes NULL over a value stored earlier.
    ''' It returns 1 when the UPDATE matched one row and 0 when the INSERT ran.
    ''' </summary>
    Public Function Put_HokenData(ByVal strWWcode As String, ByVal strWWNumber As String, ByVal strWWKigo As String, ByVal strWWBango As String, ByVal strWWKohi1F As String, ByVal strWWKohi1J As String) As Integer
		
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
		
        Dim intRet As Integer
		
        Dim strWNumber As String = "NULL"
        Dim strWHKigo As String = "NULL"
        Dim strWHBango As String = "NULL"
        Dim strWK1F As String = "NULL"
        Dim strWK1J As String = "NULL"
		
        If strWWNumber.Length > 0 Then
            strWNumber = "'" & Get_SqlString(strWWNumber) & "'"
        End If
		
        If strWWKigo.Length > 0 Then
            strWHKigo = "'" & Get_SqlString(strWWKigo) & "'"
        End If
		
        If strWWBango.Length > 0 Then
            strWHBango = "'" & Get_SqlString(strWWBango) & "'"
        End If
		
        If strWWKohi1F.Length > 0 Then
            strWK1F = "'" & Get_SqlString(strWWKohi1F) & "'"
        End If
		
        If strWWKohi1J.Length > 0 Then
            strWK1J = "'" & Get_SqlString(strWWKohi1J) & "'"
        End If
		
		
        strSQL = "INSERT INTO 患者保険 (患者番号,保険者番号,記号,番号,公費1負担番号,公費1需給番号) Values ('" & Get_SqlString(strWWcode) & "'," & strWNumber & "," & strWHKigo & "," & strWHBango & "," & strWK1F & "," & strWK1J & ")"
		
        strSQL2 = "UPDATE 患者保険 SET 保険者番号=" & strWNumber & ",記号=" & strWHKigo & ",番号=" & strWHBango & ",公費1負担番号=" & strWK1F & ",公費1需給番号=" & strWK1J & " WHERE 患者番号='" & Get_SqlString(strWWcode) & "'"
		
        intRet = Execute_Query(strSQL2, 0)
        If intRet = 1 Then
            Put_HokenData = 1
        Else
            intRet = Execute_Query(strSQL, 0)
            If intRet = -1 Then
				
            End If
		End If
		
    End Function
	
	
    ''' <summary>
    ''' Inserts or updates the 患者情報 row of a patient. Sex code 2 is stored as 女 and every other
    ''' value as 男. The birth date is converted with ConvertDate_Receden and stored as text. The
    ''' return value is 1 only when the UPDATE matched one row.
    ''' </summary>
    Public Function Put_PatientData(ByVal strWWCode As String, ByVal strWWName As String, ByVal strWWSex As String, ByVal strWWBirth As String) As Integer
		
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        Dim strWSex As String
        Dim strWBirth As String = ""
		
        Dim intRet As Integer
        Dim intWRetcode As Integer = 0
		
        strWSex = "男"
        If strWWSex = "2" Then
            strWSex = "女"
        End If
		
        strWBirth = Get_SqlString(basNetKyoutuu.ConvertDate_Receden(strWWBirth, 6))
		
        strSQL = "INSERT INTO 患者情報 (患者番号,氏名,性別,生年月日) Values ('" & Get_SqlString(strWWCode) & "','" & Get_SqlString(strWWName) & "','" & strWSex & "','" & strWBirth & "')"
		
        strSQL2 = "UPDATE 患者情報 SET 氏名='" & Get_SqlString(strWWName) & "',性別='" & strWSex & "',生年月日='" & strWBirth & "' WHERE 患者番号='" & Get_SqlString(strWWCode) & "'"
		
        intRet = Execute_Query(strSQL2, 0)
        If intRet = 1 Then
            intWRetcode = 1
        Else
            intRet = Execute_Query(strSQL, 0)
            If intRet = -1 Then
				
            End If
		End If
		
        Return intWRetcode
		
    End Function
	
    ''' <summary>
    ''' Inserts one 患者診療 row and never updates. Repeated imports rely on the delete in
    ''' Put_File_Data. Empty type, quantity, points and count become 0, 1, 0 and 0. Any exception,
    ''' such as a non-numeric field in Get_SqlNumber, is logged and not rethrown, so the import goes
    ''' on and this call returns 0.
    ''' </summary>
    Public Function Put_SinryoData(ByVal strWWPTCode As String, ByVal strWWZaiNum As String, ByVal strWWSyubetu As String, ByVal strWWRenNum As String, ByVal StrWWCode As String, ByVal strWWName As String, ByVal strWWSuryo As String, ByVal strWWKaisu As String, ByVal strWWTensu As String, ByVal strWWDay As String, ByVal strWWHokenNumber As String, ByVal strWWKohi1FNumber As String, ByVal strWWGainyu As String) As Integer
		
        Dim strSQL As String = ""
		
        Dim intRet As Integer
        Dim strWSyubetu As String = "0"
        Dim strWCode As String = "NULL"
        Dim strWSuryo As String = "1"
        Dim strWTensu As String = "0"
        Dim strWTani As String = "NULL"
        Dim strWKaisu As String = "0"
        Dim strWName As String = "NULL"
        Dim strHokenNumber As String = "NULL"
        Dim strKohi1FNumber As String = "NULL"
		
        Dim strWShinryoName() As String
		
		
        Dim strWK As String = ""
		
        Try
			
            If strWWSyubetu.Length > 0 Then
                strWSyubetu = strWWSyubetu
            End If
			
            If strWWSuryo.Length > 0 Then
                strWSuryo = strWWSuryo
            End If
			
            If strWWKaisu.Length > 0 Then
                strWKaisu = strWWKaisu
            End If
			
            If strWWTensu.Length > 0 Then
                strWTensu = strWWTensu
            End If
			
            If StrWWCode.Length > 0 Then
                strWCode = "'" & Get_SqlString(StrWWCode) & "'"
				
                ' Codes starting with 8 take their name from the comment text built from
                ' strWWData. Other codes take name and unit from レセ電算マスタ, and an unknown code
                ' leaves both NULL.
                If StrWWCode.Substring(0, 1) = "8" Then
                    strWName = "'" & Get_SqlString(Get_ReceMaster_Comment(StrWWCode, strWWName)) & "'"
					
                Else
                    strWK = Get_ReceMaster_Tensu(StrWWCode)
                    If strWK.Length > 0 Then
                        strWShinryoName = strWK.Split(","c)
                        strWName = "'" & Get_SqlString(strWShinryoName(0)) & "'"
                        ' A found row always gives a comma, so index 1 exists. An empty unit part
                        ' stays NULL.
                        If strWShinryoName(1).Trim.Length > 0 Then
                            strWTani = "'" & Get_SqlString(strWShinryoName(1)) & "'"
                        End If
                    End If
                End If
            End If
			
			If strWWHokenNumber.Length > 0 Then
                strHokenNumber = "'" & Get_SqlString(strWWHokenNumber) & "'"
            End If
			
			If strWWKohi1FNumber.Length > 0 Then
                strKohi1FNumber = "'" & Get_SqlString(strWWKohi1FNumber) & "'"
            End If

            ' 更新日 is the current time formatted by the current culture.
            strSQL = "INSERT INTO 患者診療 (患者番号,入外区分,診療日,剤番号,診療行為区分,剤内連番,診療行為コード,名称,数量,単位,点数,回数,保険者番号,第1公費負担者番号,更新日) Values ('" & _
            Get_SqlString(strWWPTCode) & "','" & Get_SqlString(strWWGainyu) & "','" & Get_SqlString(strWWDay) & "'," & Get_SqlNumber(strWWZaiNum) & "," & Get_SqlNumber(strWSyubetu) & "," & Get_SqlNumber(strWWRenNum) & "," & strWCode & "," & strWName & "," & Get_SqlNumber(strWSuryo) & "," & strWTani & "," & Get_SqlNumber(strWTensu) & "," & Get_SqlNumber(strWKaisu) & "," & strHokenNumber & "," & strKohi1FNumber & ",'" & Date.Now.ToString & "')"
			
            intRet = Execute_Query(strSQL, 0)

            ' Every INSERT statement is logged, whether it succeeded or not.
            Log_Write("SQL:", strSQL)

            If intRet = 1 Then
                Put_SinryoData = 1
            Else
				
            End If
			
		Catch ex As Exception
            intRet = Log_Write("エラー:Put_ShinryoData", ex.Message)
			
		End Try
		
    End Function
	
	
    ''' <summary>
    ''' Writes both settings back to section Option of the ini file with the Win32
    ''' WritePrivateProfileString call, and always returns 0.
    ''' </summary>
    Public Function Put_Sys() As Integer
        Dim iRetValue As Integer

        Dim strPath As String = Get_IniFileName()

        iRetValue = WritePrivateProfileString("Option", "DefaultPath", strDefaultPath, strPath)

        iRetValue = WritePrivateProfileString("Option", "SaveData", intSaveDataFlag.ToString, strPath)

        Return 0
    End Function
	
    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, so a'b becomes
    ''' a''b. The callers add the surrounding quotes.
    ''' </summary>
    Private Function Get_SqlString(ByVal strWWString As String) As String
        'SQL文字列リテラル用に単一引用符を二重化
        If strWWString Is Nothing Then
            Return strWWString
        End If
        Return strWWString.Replace("'", "''")
    End Function

    Private Function Get_SqlNumber(ByVal strWWString As String) As String
        'SQL数値リテラル用に数値として解釈できる値のみ返す
        Dim decWValue As Decimal
        ' After trimming, only an optional leading sign, digits and a decimal point with invariant
        ' culture are accepted. Empty text, thousands separators and exponents throw
        ' FormatException, which is why callers replace empty values with defaults first.
        If strWWString Is Nothing OrElse Not Decimal.TryParse(strWWString.Trim, Globalization.NumberStyles.AllowLeadingSign Or Globalization.NumberStyles.AllowDecimalPoint, Globalization.CultureInfo.InvariantCulture, decWValue) Then
            Throw New FormatException("数値ではありません: " & strWWString)
        End If
        ' The value is given back in invariant form with its scale kept, so " -12.50 " becomes
        ' -12.50.
        Return decWValue.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
End Module
