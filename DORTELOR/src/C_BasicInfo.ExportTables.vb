' Copies what the user entered on this form and its child controls into the typed tables of
' Common.CommonDataSet for export, and writes per-row status values into the BasicSpread_Sheet
' grid. The publisher, basic-info and regulation tables are filled one value per row in a fixed
' order, so code that reads them must rely on row position. subSetProduct instead turns each
' checked grid row into one full row, reading column 10, which subSetIngredientInfo fills from
' funcTaioInfo. The funcXxxInfo helpers map short code strings such as "1" or "2" to label fields
' held by the form. Several members depend on shared form state set elsewhere: strPCountry,
' P_strLanName, strVer and intRowNo.
Imports Common.CommonUtils

Partial Public Class C_BasicInfo
  Inherits System.Windows.Forms.Form

  '=========2013.01.07 追加 start==========

  '==========================end===========================

  ''' <summary>
  ''' 公告者情報を公告者情報データテーブルにセットする。
  ''' </summary>
  ''' <param name="dtbPublishAuthor">出荷する公告者情報データ</param>
  ''' <remarks></remarks>
  Public Sub subSetPublishAuthorizer(ByVal dtbPublishAuthor As Common.CommonDataSet.C_PublishAuthorizerDTBDataTable)

    'メソッド名ログ出力
    Common.CommonLog.Loggers.Out().Info("subSetPublishAuthorizer(String) start")

    '公告者情報のカラムをセットする
    Dim drPublishAuthor As Common.CommonDataSet.C_PublishAuthorizerDTBRow
    '国のDataRowList
    Dim drCountry As DataRow()
    'countryのDatatable
    Dim dtbCountry As DataTable

    ' drPublishAuthor is only a scratch holder and is never added itself. Each Rows.Add(value)
    ' call builds a fresh row whose first column is that value, so the table ends up with one row
    ' per field in the order below. Inserting, removing or reordering a line shifts the position
    ' of every later field.
    drPublishAuthor = dtbPublishAuthor.NewRow()

    'カラムに値を設定する
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_P_CompanyName_E.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_P_CompanyName_L.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_P_OrganizationID.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_P_CompanyID.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_P_DepartmentName_E.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_P_Post_E.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_PublisherName_E.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_P_PostalNo.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))

    'コンボボックスから行を取得する
    dtbCountry = CType(cPublishAuthorizerInfo.pul_P_Country.DataSource, DataTable)
    '選択された値をDBから取得する
    drCountry = dtbCountry.Select(" code = '" & strPCountry & "'")

    ' dtbCountry.Select expects at least one row whose code equals strPCountry, because
    ' drCountry(0) on an empty result throws. The ElseIf chain picks the country-name column that
    ' matches the current UI language.
    If P_strLanName.Equals("Chinese") Then
      '国値略称または国称を取得する
      drPublishAuthor.Item(0) = drCountry(0).Item("Name_Ch")
    ElseIf P_strLanName.Equals("Japanese") Then
      drPublishAuthor.Item(0) = drCountry(0).Item("Name_Jp")
    ElseIf P_strLanName.Equals("English") Then
      drPublishAuthor.Item(0) = drCountry(0).Item("Name_En")
    End If

    ' The country name is placed between the postal-number row and the prefecture rows. The order
    ' is the same for every language.
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_P_Prefectures_E.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_P_Prefectures_L.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_P_CitiesTownsVillages_L.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_P_Address_E.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_P_Address_L.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_P_TelNo.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_P_ExtensionNo.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_P_Mail.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    ' This comment text is read from this form's own text box, not from cPublishAuthorizerInfo,
    ' but it still takes its fixed place among the authorizer rows.
    drPublishAuthor.Item(0) = txt_PublishComment_E.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_A_DepartmentName_E.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_A_Post_E.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))
    drPublishAuthor.Item(0) = cPublishAuthorizerInfo.txt_AuthorizerName_E.Text()
    dtbPublishAuthor.Rows.Add(drPublishAuthor.Item(0))

    'メソッド終了ログ出力
    Common.CommonLog.Loggers.Out().Info("subSetPublishAuthorizer(String) end")
  End Sub

  ''' <summary>
  ''' 基本情報を基本情報データテーブルにセットする。
  ''' </summary>
  ''' <param name="dtbBasicInfo">基本情報データテーブル</param>
  ''' <remarks></remarks>
  Public Sub subSetBasicInfo(ByRef dtbBasicInfo As Common.CommonDataSet.C_BasicInfoDTBDataTable)

    'メソッド名ログ出力
    Common.CommonLog.Loggers.Out().Info("subSetBasicInfo(String) start")

    ' Uses the same one-value-per-row pattern as subSetPublishAuthorizer and produces six rows in
    ' this order: version, schema version string, substance master version, reference number,
    ' creation date and approval date.
    Dim drBasicInfo As Common.CommonDataSet.C_BasicInfoDTBRow

    'バージョン設定
    drBasicInfo = dtbBasicInfo.NewRow()
    ' The first row is strVer, the value that subSetIngredientInfo also passes to
    ' P_getConsolidatedVersion.
    drBasicInfo.Item(0) = strVer
    dtbBasicInfo.Rows.Add(drBasicInfo.Item(0))

    'スキーマバージョン（chemSHERPA-categoryのバージョン）
    '20131001 修正 start =====
    drBasicInfo.Item(0) = "chemSHERPA-C1.06.00"
    '=====20131001 修正 end =====
    dtbBasicInfo.Rows.Add(drBasicInfo.Item(0))

    '成分表マスタのバージョン
    drBasicInfo.Item(0) = P_substanceMaxVersion
    dtbBasicInfo.Rows.Add(drBasicInfo.Item(0))

    '参照番号
    drBasicInfo.Item(0) = txt_P_ReferenceNo.Text
    dtbBasicInfo.Rows.Add(drBasicInfo.Item(0))

    '届出日付
    drBasicInfo.Item(0) = txt_P_CreationDate.Text
    dtbBasicInfo.Rows.Add(drBasicInfo.Item(0))

    '20140131 追加 start ===== 
    '承認日付
    drBasicInfo.Item(0) = txt_ApprovalDate.Text
    ' The approval date is the sixth and last row. Afterwards the reference number is also handed
    ' to DORTELOR01Print, so printing uses the same value as the exported row.
    dtbBasicInfo.Rows.Add(drBasicInfo.Item(0))
    '20140131 追加 end =====  

    DORTELOR01Print.ReferenceNo = txt_P_ReferenceNo.Text

    'メソッド終了ログ出力
    Common.CommonLog.Loggers.Out().Info("subSetBasicInfo(String) end")
  End Sub

  ''' <summary>
  ''' 管理対応のカラムをセットする。
  ''' </summary>
  ''' <param name="dtbKanriTaio">管理対応情報データバ</param>
  ''' <remarks></remarks>
  Public Sub subSetKanriTaio(ByRef dtbKanriTaio As Common.CommonDataSet.C_KanriTaioDTBDataTable)

    'メソッド名ログ出力
    Common.CommonLog.Loggers.Out().Info("subSetKanriTaio(String) start")

    ' dtbTemp holds whatever funcGetKanriTaioInfo returns. Rows are matched on REGULATION_ID, and
    ' the value taken is the column named by C_DB_REGULATION_VER.
    Dim dtbTemp As DataTable 'DB取得値
    Dim drKanriTaio As Common.CommonDataSet.C_KanriTaioDTBRow 'セット値
    Dim drKanriTaioDB As DataRow()

    'kanri_taioテーブルから値を取得する
    'DB データテーブル取得
    dtbTemp = funcGetKanriTaioInfo()

    'データがある場合
    If dtbTemp.Rows.Count() > 0 Then

      ' Rows are written only when the lookup returned data, so an empty result leaves
      ' dtbKanriTaio without any rows. Otherwise exactly nine rows are added, one for each of
      ' P_strRegulation_Type_01 to _09 in that order.
      drKanriTaio = dtbKanriTaio.NewC_KanriTaioDTBRow()

      '含有制御物質        
      drKanriTaioDB = dtbTemp.Select("REGULATION_ID = '" & P_strRegulation_Type_01 & "'")
      ' Only the first matching row's version is used, and any duplicates for the same
      ' REGULATION_ID are ignored. When nothing matches, Item(0) keeps the fresh row's initial
      ' value.
      If drKanriTaioDB.Count > 0 Then
        drKanriTaio.Item(0) = CType(drKanriTaioDB(0).Item(C_DB_REGULATION_VER), String)
      End If
      dtbKanriTaio.Rows.Add(drKanriTaio.Item(0))

      '制御物質（付加情報）
      drKanriTaio.Item(0) = DBNull.Value
      ' Item(0) is reset to DBNull before each lookup so a missing regulation does not repeat the
      ' previous regulation's version. The row is still added either way, which keeps every later
      ' regulation at its fixed position.
      drKanriTaioDB = dtbTemp.Select("REGULATION_ID = '" & P_strRegulation_Type_02 & "'")
      If drKanriTaioDB.Count > 0 Then
        drKanriTaio.Item(0) = CType(drKanriTaioDB(0).Item(C_DB_REGULATION_VER), String)
      End If
      dtbKanriTaio.Rows.Add(drKanriTaio.Item(0))

      '含有報告物質
      drKanriTaio.Item(0) = DBNull.Value
      drKanriTaioDB = dtbTemp.Select("REGULATION_ID = '" & P_strRegulation_Type_03 & "'")
      If drKanriTaioDB.Count > 0 Then
        drKanriTaio.Item(0) = CType(drKanriTaioDB(0).Item(C_DB_REGULATION_VER), String)
      End If
      dtbKanriTaio.Rows.Add(drKanriTaio.Item(0))

      '含有化学物質管理促進法
      drKanriTaio.Item(0) = DBNull.Value
      drKanriTaioDB = dtbTemp.Select("REGULATION_ID = '" & P_strRegulation_Type_04 & "'")
      If drKanriTaioDB.Count > 0 Then
        drKanriTaio.Item(0) = CType(drKanriTaioDB(0).Item(C_DB_REGULATION_VER), String)
      End If
      dtbKanriTaio.Rows.Add(drKanriTaio.Item(0))

      '含有RoHS対象物質
      drKanriTaio.Item(0) = DBNull.Value
      drKanriTaioDB = dtbTemp.Select("REGULATION_ID = '" & P_strRegulation_Type_05 & "'")
      If drKanriTaioDB.Count > 0 Then
        drKanriTaio.Item(0) = CType(drKanriTaioDB(0).Item(C_DB_REGULATION_VER), String)
      End If
      dtbKanriTaio.Rows.Add(drKanriTaio.Item(0))

      '含有電池規制物質
      drKanriTaio.Item(0) = DBNull.Value
      drKanriTaioDB = dtbTemp.Select("REGULATION_ID = '" & P_strRegulation_Type_06 & "'")
      If drKanriTaioDB.Count > 0 Then
        drKanriTaio.Item(0) = CType(drKanriTaioDB(0).Item(C_DB_REGULATION_VER), String)
      End If
      dtbKanriTaio.Rows.Add(drKanriTaio.Item(0))

      '含有用途情報物質
      drKanriTaio.Item(0) = DBNull.Value
      drKanriTaioDB = dtbTemp.Select("REGULATION_ID = '" & P_strRegulation_Type_07 & "'")
      If drKanriTaioDB.Count > 0 Then
        drKanriTaio.Item(0) = CType(drKanriTaioDB(0).Item(C_DB_REGULATION_VER), String)
      End If
      dtbKanriTaio.Rows.Add(drKanriTaio.Item(0))

      '含有有害大気汚染物質
      drKanriTaio.Item(0) = DBNull.Value
      drKanriTaioDB = dtbTemp.Select("REGULATION_ID = '" & P_strRegulation_Type_08 & "'")
      If drKanriTaioDB.Count > 0 Then
        drKanriTaio.Item(0) = CType(drKanriTaioDB(0).Item(C_DB_REGULATION_VER), String)
      End If
      dtbKanriTaio.Rows.Add(drKanriTaio.Item(0))

      '含有管理化学物質
      drKanriTaio.Item(0) = DBNull.Value
      drKanriTaioDB = dtbTemp.Select("REGULATION_ID = '" & P_strRegulation_Type_09 & "'")
      If drKanriTaioDB.Count > 0 Then
        drKanriTaio.Item(0) = CType(drKanriTaioDB(0).Item(C_DB_REGULATION_VER), String)
      End If
      ' This is the ninth and last regulation row. No further row is added after it.
      dtbKanriTaio.Rows.Add(drKanriTaio.Item(0))

    End If

    'メソッド終了ログ出力
    Common.CommonLog.Loggers.Out().Info("subSetKanriTaio(String) end")
  End Sub

  ''' <summary>
  ''' 製品試材情報をデータテーブルに格納する。
  ''' </summary>
  ''' <param name="strInfoTb">製品試材情報データテーブル</param>
  ''' <remarks></remarks>
  Public Sub subSetProduct(ByVal strInfoTb As Common.CommonDataSet.C_ProductInfoDTBDataTable)

    'メソッド名ログ出力
    Common.CommonLog.Loggers.Out().Info("subSetProduct(String) start")

    '製品試材情報をセットする
    Dim drproductInfo As Common.CommonDataSet.C_ProductInfoDTBRow

    'スプレッドシートから製品化学物質情報のデータを取得し、形式の通りにセットする。
    'スプレッドシートからデータを取得して、データテーブルへセットする。
    For index01 As Integer = 0 To BasicSpread_Sheet.RowCount() - 1
      'チェックボックスがTrueの場合は値をセット
      If CType(BasicSpread_Sheet.Cells(index01, 0).Value, Boolean) Then
        ' Unlike the single-column tables above, each checked grid row becomes one complete row
        ' here. A blank checkbox cell has Nothing as its value, and CType turns that into False,
        ' so blank rows are skipped just like unchecked ones.
        drproductInfo = strInfoTb.NewRow
        drproductInfo.Item(0) = BasicSpread_Sheet.Cells(index01, 3).Value
        drproductInfo.Item(1) = BasicSpread_Sheet.Cells(index01, 4).Value
        drproductInfo.Item(2) = BasicSpread_Sheet.Cells(index01, 5).Value
        drproductInfo.Item(3) = BasicSpread_Sheet.Cells(index01, 6).Value
        ' Item(4) is taken from grid column 15. The column order of the grid therefore does not
        ' match the item order of the row.
        drproductInfo.Item(4) = BasicSpread_Sheet.Cells(index01, 15).Value
        ' Item(5) is the 1-based grid position, not a running count of exported rows. For example,
        ' if only grid rows 0 and 2 are checked, the exported values are "1" and "3".
        drproductInfo.Item(5) = CType((index01 + 1), String)
        '20140131 修正 start =====

        '最終審議日もしくは最終一時保存
        drproductInfo.Item(6) = (BasicSpread_Sheet.Cells(index01, 10).Value)

        'Ver2.11 add start
        'P_clientInfoInputtedFlg = True の場合、添付ファイル制御のため、最終審議日の日付と、現在日付を比較する項目が必要。
        'status = 'D' で、P_clientInfoInputtedFlg = True,P_clientInfoInputtedFlg = False（非表示）であっても、最終審議日を上書きする必要がある。
        P_clientInfoInputtedFlg = chk_ClientInfoInputted.Checked
        'Ver2.11 add end

        '20140131 修正 end =====
        drproductInfo.Item(7) = BasicSpread_Sheet.Cells(index01, 1).Value
        drproductInfo.Item(8) = BasicSpread_Sheet.Cells(index01, 2).Value
        ' The filled row itself is added, carrying all nine items. This differs from the
        ' Rows.Add(value) calls elsewhere in this class.
        strInfoTb.Rows.Add(drproductInfo)
      End If
    Next

    'メソッド終了ログ出力
    Common.CommonLog.Loggers.Out().Info("subSetProduct(String) end")
  End Sub

  ''' <summary>
  ''' 宣誓状態判定してを返す
  ''' </summary>
  ''' <param name="strTaioFlg">管理番号</param>
  ''' <remarks></remarks>
  Private Function funcTaioInfo(ByVal strTaioFlg As String) As String
    'メソッド名ログ出力
    Common.CommonLog.Loggers.Out().Info("funcTaioInfo(String) start")

    ' Flag "1" and flag "0" map to the two declaration-status labels. Any other value, including
    ' Nothing, gives String.Empty. subSetIngredientInfo writes the result into grid column 10.
    Select Case strTaioFlg
      Case "1"
        funcTaioInfo = strDeclationStatusA
      Case "0"
        funcTaioInfo = strDeclationStatusN
      Case Else
        funcTaioInfo = String.Empty
    End Select

    'メソッド終了ログ出力
    Common.CommonLog.Loggers.Out().Info("funcTaioInfo(String) end")
  End Function

  ''' <summary>
  ''' 入力状態判定してを返す
  ''' </summary>
  ''' <param name="strInputFlg">入力フラグ</param>
  ''' <remarks></remarks>
  Private Function funcInputInfo(ByVal strInputFlg As String) As String

    'メソッド開始ログ出力
    Common.CommonLog.Loggers.Out().Info("funcInputInfo(String) start")

    ' Case "3" is listed on its own but gives the same String.Empty as Case Else. Only "1" and "2"
    ' produce a label, which subSetIngredientInfo appends to the decision time.
    Select Case strInputFlg
      Case "1"
        funcInputInfo = strDecision
      Case "2"
        funcInputInfo = strTempSave
      Case "3"
        funcInputInfo = String.Empty
      Case Else
        funcInputInfo = String.Empty
    End Select

    'メソッド終了ログ出力
    Common.CommonLog.Loggers.Out().Info("funcInputInfo(String) end")
  End Function

  ''' <summary>
  ''' 出荷時の管理対応及び状態判定してを格納する
  ''' </summary>
  ''' <param name="strOutputFlg">管理番号</param>
  ''' <remarks></remarks>
  Public Function funcOutputInfo(ByVal strOutputFlg As String) As String

    'メソッド名開始ログ出力
    Common.CommonLog.Loggers.Out().Info("funcOutputInfo(String) start")

    ' Five output codes, "1" through "5", each map to a label field. Any other input gives
    ' String.Empty.
    Select Case strOutputFlg
      Case "1"
        funcOutputInfo = strNoOutput
      Case "2"
        funcOutputInfo = strSaveOutput
      Case "3"
        funcOutputInfo = strClentOutput
      Case "4"
        funcOutputInfo = strErrorOutput
      Case "5"
        funcOutputInfo = strOutput
      Case Else
        funcOutputInfo = String.Empty
    End Select

    'メソッド終了ログ出力
    Common.CommonLog.Loggers.Out().Info("funcOutputInfo(String) end")

  End Function

  ''' <summary>
  ''' XML連携状態判定してを返す
  ''' </summary>
  ''' <param name="strXmlStatus">XML連携状態</param>
  ''' <remarks></remarks>
  Public Function funcXmlStatusInfo(ByVal strXmlStatus As String) As String

    'メソッド名開始ログ出力
    Common.CommonLog.Loggers.Out().Info("funcXmlStatusInfo(String) start")

    ' Only "1", "2" and "3" map to a label, and any other value gives String.Empty.
    Select Case strXmlStatus
      Case "1"
        funcXmlStatusInfo = strXmlStatus1
      Case "2"
        funcXmlStatusInfo = strXmlStatus2
      Case "3"
        funcXmlStatusInfo = strXmlStatus3
      Case Else
        funcXmlStatusInfo = String.Empty
    End Select

    'メソッド終了ログ出力
    Common.CommonLog.Loggers.Out().Info("funcXmlStatusInfo(String) end")

  End Function

  ''' <summary>
  ''' 成分表マスタのバージョン及び入力状態判定し、スプレッドシートに格納する
  ''' </summary>
  ''' <param name="strInputInFoId">入力情報ID</param>
  ''' <param name="strDecisionTime">最終一時保存時間</param>
  ''' <param name="strDeclarationSubstance">宣誓状態</param>
  ''' <remarks></remarks>
  Public Sub subSetIngredientInfo(ByVal strInputInFoId As String, ByVal strDecisionTime As String, ByVal strDeclarationSubstance As String)

    'メソッド名開始ログ出力
    Common.CommonLog.Loggers.Out().Info("subSetIngredientInfo(String, String, String) start")

    '最終審議日
    '20140131 修正 start =====
    BasicSpread_Sheet.Cells(intRowNo, 11).Value = strDecisionTime & funcInputInfo(strInputInFoId)
    ' All writes go to row intRowNo, which the caller must set before calling. Column 11 joins the
    ' time with the label from funcInputInfo. For example, time T with ID "2" shows T followed by
    ' strTempSave, while ID "3" shows just T. Columns 16 and 17 keep the raw time and ID apart
    ' from that display text.
    BasicSpread_Sheet.Cells(intRowNo, 16).Value = strDecisionTime
    ' Column 17 is read back below as the third argument to P_getConsolidatedVersion, so this
    ' write must happen before the version is computed. Column 10 then receives the declaration
    ' label that subSetProduct exports, and column 20 receives the raw declaration flag.
    BasicSpread_Sheet.Cells(intRowNo, 17).Value = strInputInFoId
    '20140131 修正 end ===== 
    '宣誓状態
    BasicSpread_Sheet.Cells(intRowNo, 10).Value = funcTaioInfo(strDeclarationSubstance)
    '20141202 宣誓フラグセット場所修正 start ===== 
    '宣誓状態情報
    BasicSpread_Sheet.Cells(intRowNo, 20).Value = strDeclarationSubstance
    '20141202 宣誓フラグセット場所修正 end ===== 

    '成分表マスタのバージョン
    BasicSpread_Sheet.Cells(intRowNo, 14).Value = P_getConsolidatedVersion(strVer, P_substanceCurVersion, CType(BasicSpread_Sheet.Cells(intRowNo, 17).Value, String))

    '非表示カラム
    BasicSpread_Sheet.Cells(intRowNo, 14).BackColor = BasicSpread_Sheet.Columns(14).BackColor

    'メソッド終了ログ出力
    Common.CommonLog.Loggers.Out().Info("subSetIngredientInfo(String, String, String) end")

  End Sub

End Class
