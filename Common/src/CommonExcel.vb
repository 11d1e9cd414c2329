' Fills an Excel workbook through COM automation. The setters store the file, folder, template and
' sheet names, and funcBoolOpenExcelApp uses them either to open an existing file or to copy the
' template to a fresh output file before starting a hidden Excel instance. The write and remove
' methods then resolve the target sheet into wsSheet, and the write methods also save the
' workbook. subClear saves and closes the workbook, quits Excel and releases the COM objects. Call
' the setters, then open, then write, then show, preview, print or close.
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices

Public Class CommonExcel

  Private strExcelFileName As String        'Excel文件名
  Private strExcelFilePath As String        'Excel文件所在路径
  Private strExcelFolderPath As String      'Excel文件夹所在路径
  Private strExcelFileSheetName As String   'Excel 工作表
  Private strExcelTemFolderPath As String   'Excel 模板文件所在路径
  Private strExcelTemFileName As String     'Excel 模板文件名
  ''' <summary>
  ''' These three COM references are shared by every method and are released together by subClear.
  ''' </summary>
  Private appXls As Microsoft.Office.Interop.Excel.Application = Nothing
  Private wbXlsbook As Microsoft.Office.Interop.Excel.Workbook = Nothing
  Private wsSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing

  Private boolHasSheet As Boolean = False

  Public Sub subSetExcelFileName(ByVal strFileName As String)
    strExcelFileName = strFileName
  End Sub

  Public Sub subSetExcelFilePath(ByVal strFilePath As String)
    strExcelFilePath = strFilePath
  End Sub

  Public Sub subSetExcelFolderPath(ByVal strFolderPath As String)
    strExcelFolderPath = strFolderPath
  End Sub

  Public Sub subSetExcelTemplateFolder(ByVal strTemplateFolder As String)
    strExcelTemFolderPath = strTemplateFolder
  End Sub

  Public Sub subSetExcelFileSheetName(ByVal strFileSheetName As String)
    strExcelFileSheetName = strFileSheetName
  End Sub

  Public Sub subSetExcelTemFileName(ByVal strTemFileName As String)
    strExcelTemFileName = strTemFileName
  End Sub

  ''' <summary>
  ''' When boolNewFlg is False, strExcelFilePath must already point to an existing file. When it is
  ''' True, the path is rebuilt from the folder and file name and the template is copied there.
  ''' Either failure returns False before Excel is started.
  ''' </summary>
  Public Function funcBoolOpenExcelApp(Optional ByVal boolNewFlg As Boolean = False) As Boolean
    If boolNewFlg = False Then
      '不是新文件
      If System.IO.File.Exists(strExcelFilePath) = False Then
        Return False
      End If
    Else
      '新文件的
      If funcBoolNewExcelFile() = False Then
        Return False
      End If
    End If

    ' A new Excel process is started for each call and is kept hidden until subOpenExcel or
    ' subPreviewExcel shows it.
    appXls = CreateObject("Excel.Application")
    appXls.Visible = False
    Try
      wbXlsbook = appXls.Workbooks.Open(strExcelFilePath)
    Catch ex As Exception
      ' If the open fails, Excel is quit and its references are released before the exception is
      ' rethrown, so no hidden process is left running.
      subClear()
      Throw ex
    End Try
    Return True
  End Function

  Public Sub subOpenExcel()
    appXls.Visible = True
  End Sub

  ''' <summary>
  ''' wsSheet is set only by the write or remove methods, so one of them must run before previewing
  ''' or printing.
  ''' </summary>
  Public Sub subPreviewExcel()
    appXls.Visible = True
    wsSheet.PrintPreview()
  End Sub

  ''' <summary>
  ''' A print failure is reported as False and Excel stays open, unlike the write failures, which
  ''' close it.
  ''' </summary>
  Public Function funcBoolPriintExcel() As Boolean
    Try
      wsSheet.PrintOut()
      Return True
    Catch ex As Exception
      Return False
    End Try
  End Function

  Public Sub subCloseExcel()
    subClear()
  End Sub

  ''' <summary>
  ''' strPostion is an A1-style address such as "C5". If no sheet matches the set name, wsSheet
  ''' keeps whatever sheet an earlier call chose. The workbook is saved after every single cell.
  ''' </summary>
  Public Function funcBoolSetExcelCell(ByVal objValue As Object, ByVal strPostion As String) As Boolean
    Try
      If String.IsNullOrEmpty(strExcelFileSheetName) = True Then
        '        默认 Excel 作成的第一个工作表
        wsSheet = CType(wbXlsbook.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
      Else
        '工作表名 
        For Each wsItem As Microsoft.Office.Interop.Excel.Worksheet In wbXlsbook.Sheets
          If wsItem.Name = strExcelFileSheetName Then
            wsSheet = wsItem
            Exit For
          End If
        Next
      End If

      wsSheet.Range(strPostion).Value = objValue
      boolHasSheet = True

      '２０１３－１１－１９　値を設定て、アクティブ　である
      appXls.Range("A1").Select()

      appXls.ActiveWorkbook.Save()
      If boolHasSheet = False Then

        subClear()
        Return False
      End If

      Return True
    Catch ex As Exception
      ' Any failure closes Excel completely, so the file must be opened again before any further
      ' call.
      subClear()
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Writes dtValue as a block whose top-left cell is strStartPostion. blnInsFlg grows a template
  ''' area that starts at row 50, and blnFromrtFlg skips copying the first row's formatting down.
  ''' </summary>
  Public Function funcBoolSetExcelRange(ByVal dtValue As DataTable, ByVal strStartPostion As String, Optional ByVal blnInsFlg As Boolean = False, Optional ByVal blnFromrtFlg As Boolean = False) As Boolean
    Dim ws As Microsoft.Office.Interop.Excel.Worksheet
    Dim i, j As Integer
    Dim objArrayValue(,) As Object
    Dim iColumnCount As Integer
    Dim iRowCount As Integer
    Dim lastrange As String
    Dim itemRow As DataRow
    Dim itemColumn As Object
    Dim iByl As Double
    Dim iByl2 As Integer

    Try
      If String.IsNullOrEmpty(strExcelFileSheetName) = True Then
        '        默认 Excel 作成的第一个工作表
        wsSheet = CType(wbXlsbook.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
      Else
        '工作表名 
        For Each wsItem As Microsoft.Office.Interop.Excel.Worksheet In wbXlsbook.Sheets
          If wsItem.Name = strExcelFileSheetName Then
            wsSheet = wsItem
            Exit For
          End If
        Next
      End If
      ws = CType(wsSheet, Microsoft.Office.Interop.Excel.Worksheet)

      '設定值範囲
      iRowCount = dtValue.Rows.Count
      iColumnCount = dtValue.Columns.Count

      '値格納配列の定義
      ReDim objArrayValue(iRowCount, iColumnCount)

      '初期
      i = 0
      j = 0

      '範囲情報を選択
      '範囲をクリップボードにコピー  a:a 選択行
      If blnInsFlg = True Then
        ' Row 50 acts as the template row. For 4 data rows, lastrange is "A51:A53", so three
        ' copies are inserted and rows 50 to 53 share its layout. A single row inserts nothing.
        ws.Range("50:50").Copy()
        lastrange = "A51:A" & (51 + dtValue.Rows.Count - 2).ToString
        If dtValue.Rows.Count > 1 Then
          ws.Range(lastrange).Insert()
        End If
        appXls.CutCopyMode = Microsoft.Office.Interop.Excel.XlCutCopyMode.xlCut
      End If

      For Each itemRow In dtValue.Rows
        For Each itemColumn In dtValue.Columns
          objArrayValue(i, j) = itemRow(j)
          j = j + 1
        Next
        j = 0
        ' For B50 only, a row's height grows with the Shift_JIS byte length of its first column.
        ' Lengths over 26 bytes get 16 points times the length divided by 25 and rounded up. For
        ' 60 bytes, 2.4 rounds to 2, iByl is larger, so the result is 3 rows of height and 48
        ' points.
        If strStartPostion = "B50" Then
          If System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(CStr(itemRow(0))) > 26 Then

            iByl = 0
            iByl = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(CStr(itemRow(0))) / 25

            '小数点を切り捨てたら
            iByl2 = CType(System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(CStr(itemRow(0))) / 25, Integer)

            If iByl > iByl2 Then
              iByl2 = iByl2 + 1
            End If

            ' The range starts in column A and spans one more column than the data, covering A
            ' through the last data column when the data begins in B. Row 50 + i assumes the data
            ' starts at row 50.
            ws.Range("A" & (50 + i).ToString).Resize(1, iColumnCount + 1).RowHeight = 16 * iByl2
          End If
        End If

        i = i + 1
      Next

      '貼り付け先を選択
      If blnFromrtFlg = False AndAlso iRowCount > 0 AndAlso iColumnCount > 0 Then
        ws.Range(strStartPostion).Resize(1, iColumnCount).Copy()
        '貼り付ける
        ws.Range(strStartPostion).Resize(iRowCount, iColumnCount).PasteSpecial(Microsoft.Office.Interop.Excel.XlPasteType.xlPasteAll, Microsoft.Office.Interop.Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
      End If

      '行数
      If iRowCount > 0 AndAlso iColumnCount > 0 Then
        ' All values are written in one COM call instead of one call per cell.
        ws.Range(strStartPostion).Resize(iRowCount, iColumnCount).Value = objArrayValue
      End If

      appXls.Range("A1").Select()

      boolHasSheet = True

      '２０１３－１１－１９　値を設定て、アクティブ　である
      appXls.ActiveWorkbook.Save()
      If boolHasSheet = False Then
        subClear()
        Return False
      End If

      Return True
    Catch ex As Exception
      subClear()
      Return False
    End Try
  End Function

  ''' <summary>
  ''' If the folder is empty, only the file name is used, so the path is resolved against the
  ''' current directory.
  ''' </summary>
  Private Function funcBoolNewExcelFile() As Boolean

    Dim strExcelTempFilePath As String '模板文件所在路径

    strExcelTempFilePath = Path.Combine(strExcelTemFolderPath, strExcelTemFileName)
    If String.IsNullOrEmpty(strExcelFolderPath) = True Then
      strExcelFilePath = strExcelFileName
    Else
      strExcelFilePath = Path.Combine(strExcelFolderPath, strExcelFileName)
    End If

    Try
      If String.IsNullOrEmpty(strExcelFolderPath) = False Then
        'フォルダーがない場合、出力未加工先を作成する
        If Not Directory.Exists(strExcelFolderPath) Then
          Directory.CreateDirectory(strExcelFolderPath)
        End If
      End If

      '出力未加工先ファイルがある場合、削除
      If File.Exists(strExcelFilePath) Then
        ' The existing output is deleted before the template check, so a missing template still
        ' removes the old output file. File.Copy without overwrite would fail on an existing
        ' target.
        System.IO.File.Delete(strExcelFilePath)
      End If
      If File.Exists(strExcelTempFilePath) = False Then
        Return False
      End If

      File.Copy(strExcelTempFilePath, strExcelFilePath)

      '戻り
      Return True
    Catch ex As Exception
      Return False
    End Try

  End Function

  ''' <summary>
  ''' The sheet is released first, then the workbook is closed with changes saved, then Excel is
  ''' quit. The forced collection finalizes any remaining COM wrappers so the Excel process can
  ''' exit.
  ''' </summary>
  Private Sub subClear()
    If wsSheet IsNot Nothing Then
      If Marshal.IsComObject(wsSheet) Then Marshal.ReleaseComObject(wsSheet)
      wsSheet = Nothing
    End If

    If wbXlsbook IsNot Nothing Then
      wbXlsbook.Close(True)
      If Marshal.IsComObject(wbXlsbook) Then Marshal.ReleaseComObject(wbXlsbook)
      wbXlsbook = Nothing
    End If

    If appXls IsNot Nothing Then
      appXls.Quit()
      If Marshal.IsComObject(appXls) Then Marshal.ReleaseComObject(appXls)
      appXls = Nothing
    End If

    '强制回收COM对象
    GC.Collect()
    GC.WaitForPendingFinalizers()
  End Sub

  ''' <summary>
  ''' Deletes whole rows; for example, "51" and "53" become "51:53". Nothing is saved here, so the
  ''' deletion persists only through a later write's save or the save-on-close in subClear.
  ''' </summary>
  Public Function funcBoolRemoveExcelRows(ByVal strStartRow As String, ByVal strEndRow As String) As Boolean
    Try
      If String.IsNullOrEmpty(strExcelFileSheetName) = True Then
        '        默认 Excel 作成的第一个工作表
        wsSheet = CType(wbXlsbook.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
      Else
        '工作表名 
        For Each wsItem As Microsoft.Office.Interop.Excel.Worksheet In wbXlsbook.Sheets
          If wsItem.Name = strExcelFileSheetName Then
            wsSheet = wsItem
            Exit For
          End If
        Next
      End If

      wsSheet.Range(strStartRow & ":" & strEndRow).Delete()

      Return True
    Catch ex As Exception
      Return False
    End Try
  End Function

End Class
