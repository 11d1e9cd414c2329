''' <summary>
''' Picks a per-language INI file and uses it to replace the visible text of a Windows Forms window
''' and its controls. funcSelectLanguage maps a language name and the shared P_strApplicationFlg to
''' a file under P_strDataPath, and records the name in P_strLanName. funcstrTranslatestr rebuilds
''' that path from P_strLanName on every lookup, so P_strLanName must be set before any translation
''' runs. subTranslateForm walks a form and calls funcstrTranslatestr once per caption, using the
''' form name as the section and each control or column name as the key. subSetSelectLanguage only
''' stores a language name in P_strIniFileName and does not change P_strLanName.
''' </summary>
Public Class CommonLanguageManager

    ''' <summary>
    ''' 言語管理の初期化
    ''' </summary>
    ''' <param name="strLanName"></param>
    ''' <returns></returns>
    ''' <remarks>Create 20150812 Phase3　言語管理の初期化</remarks>
    Public Function funcSelectLanguage(ByVal strLanName As String) As String
        Dim strValue As String
        Dim strIniFile As String
        ' Only the exact, case-sensitive names Chinese, Japanese and English get their own files;
        ' any other name falls back to English, e.g. "French" with flag "Article" gives
        ' P_strDataPath + "Article_eng.ini".
        Select Case strLanName
            Case "Chinese"
                ' String.Equals is case-sensitive and returns False for Nothing, so any flag other
                ' than exactly "Article" selects the Chemical files.
                If ("Article").Equals(P_strApplicationFlg) Then
                    strIniFile = P_strDataPath + "Article_chn.ini"
                Else
                    strIniFile = P_strDataPath + "Chemical_chn.ini"
                End If
            Case "Japanese"
                If ("Article").Equals(P_strApplicationFlg) Then
                    strIniFile = P_strDataPath + "Article_jpn.ini"
                Else
                    strIniFile = P_strDataPath + "Chemical_jpn.ini"
                End If
            Case "English"
                If ("Article").Equals(P_strApplicationFlg) Then
                    strIniFile = P_strDataPath + "Article_eng.ini"
                Else
                    strIniFile = P_strDataPath + "Chemical_eng.ini"
                End If
            Case Else
                If ("Article").Equals(P_strApplicationFlg) Then
                    strIniFile = P_strDataPath + "Article_eng.ini"
                Else
                    strIniFile = P_strDataPath + "Chemical_eng.ini"
                End If
        End Select
        ' funcstrTranslatestr calls this function with P_strLanName itself, so each lookup writes
        ' back the same value.
        P_strLanName = strLanName
        strValue = strIniFile
        Return strValue
    End Function

    ''' <summary>
    ''' 定義Data
    ''' </summary>
    ''' <param name="strLanName"></param>
    ''' <remarks>Create 2015/11/12 Phase3　Add</remarks>
    Public Sub subSetSelectLanguage(ByVal strLanName As String)
        Try
            ' A Nothing name returns without writing and leaves the stored choice as it was.
            If IsNothing(strLanName) Then
                Exit Sub
            End If
            Dim strSelect As String = "LangInfo"
            Dim strSelectLang As String = "LangChice"
            ' The value goes to key LangChice in section LangInfo of P_strIniFileName, which is
            ' not one of the translation files; current translations stay as they are because
            ' P_strLanName is not changed.
            funcWritePrivateProfileString(strSelect, strSelectLang, strLanName, P_strIniFileName)
        Catch _e As Exception
            Throw _e
        End Try
    End Sub

    ''' <summary>
    ''' 翻訳されたDataを返す
    ''' </summary>
    ''' <param name="strSection"></param>
    ''' <param name="strKey"></param>
    ''' <param name="strDefVal"></param>
    ''' <returns></returns>
    ''' <remarks>Create 2015/11/12 Phase3　Add</remarks>
    Public Function funcstrTranslatestr(ByVal strSection As String, ByVal strKey As String, ByVal strDefVal As String) As String

        Dim strValue As String
        Dim lngRtn As Long
        Dim strBuff As String = Space(256)
        Dim strDefault As String
        strValue = strDefVal
        Try
            ' lngRtn is a Long and starts at 0, so a Nothing key skips the lookup and the check
            ' below keeps strDefVal.
            If Not IsNothing(strKey) Then
                strDefault = ""
                Dim size As Integer = 256
                ' The file is chosen again from P_strLanName on each call, so changing
                ' P_strLanName affects later lookups with no cache to clear; the buffer and the
                ' size passed are both 256.
                lngRtn = funcGetPrivateProfileString(strSection,
                                                     strKey,
                                                     strDefault,
                                                     strBuff,
                                                     size,
                                                     CStr(funcSelectLanguage(P_strLanName)))
            End If
            ' Only a return above 0 counts as a found value; otherwise the caller's default comes
            ' back unchanged.
            If lngRtn > 0 Then
                ' The buffer is cut just before its first null character, e.g. "OK" followed by
                ' Chr(0) and spaces gives InStr 3 and Left of 2 characters, "OK".
                strValue = Left(strBuff, InStr(strBuff, Chr(&H0)) - 1)
            End If
            Return strValue
        Catch _e As Exception
            Throw _e
        End Try
    End Function

    ''' <summary>
    ''' 画面部品の翻訳
    ''' </summary>
    ''' <param name="frm"></param>
    ''' <remarks>Create 2015/11/12 Phase3　Add</remarks>
    ''' <remarks>Update 2017/3/14 言語へ文字列追加対応</remarks>
    Public Sub subTranslateForm(ByVal frm As Form)
        Try
            ' The caption uses the reserved key FORM in the section named after the form; every
            ' lookup passes the current text as default, so entries missing from the file leave
            ' text unchanged.
            frm.Text = funcstrTranslatestr(frm.Name, "FORM", frm.Text)
            ' Only the form's direct children are checked here; controls inside a Panel,
            ' TabControl or any container other than a GroupBox are not visited.
            For i As Integer = 0 To frm.Controls.Count - 1
                If TypeOf frm.Controls(i) Is Button _
                Or TypeOf frm.Controls(i) Is Label _
                Or TypeOf frm.Controls(i) Is CheckBox _
                Or TypeOf frm.Controls(i) Is RadioButton _
                Or TypeOf frm.Controls(i) Is ComboBox _
                Or TypeOf frm.Controls(i) Is GroupBox Then
                    frm.Controls(i).Text = funcstrTranslatestr(frm.Name, frm.Controls(i).Name, frm.Controls(i).Text)
                    ' Only GroupBox containers are descended into, to three levels counting this
                    ' one; a GroupBox at the third level gets its own caption translated but not
                    ' its children.
                    If TypeOf frm.Controls(i) Is GroupBox Then
                        For j As Integer = 0 To frm.Controls(i).Controls.Count - 1
                            If TypeOf frm.Controls(i).Controls(j) Is Button _
                            Or TypeOf frm.Controls(i).Controls(j) Is Label _
                            Or TypeOf frm.Controls(i).Controls(j) Is CheckBox _
                            Or TypeOf frm.Controls(i).Controls(j) Is RadioButton _
                            Or TypeOf frm.Controls(i).Controls(j) Is ComboBox _
                            Or TypeOf frm.Controls(i).Controls(j) Is GroupBox Then
                                frm.Controls(i).Controls(j).Text = funcstrTranslatestr(frm.Name, frm.Controls(i).Controls(j).Name, frm.Controls(i).Controls(j).Text)
                                If TypeOf frm.Controls(i).Controls(j) Is GroupBox Then
                                    For k As Integer = 0 To frm.Controls(i).Controls(j).Controls.Count - 1
                                        If TypeOf frm.Controls(i).Controls(j).Controls(k) Is Button _
                                            Or TypeOf frm.Controls(i).Controls(j).Controls(k) Is Label _
                                            Or TypeOf frm.Controls(i).Controls(j).Controls(k) Is CheckBox _
                                            Or TypeOf frm.Controls(i).Controls(j).Controls(k) Is RadioButton _
                                            Or TypeOf frm.Controls(i).Controls(j).Controls(k) Is ComboBox _
                                            Or TypeOf frm.Controls(i).Controls(j).Controls(k) Is GroupBox Then
                                            frm.Controls(i).Controls(j).Controls(k).Text = funcstrTranslatestr(frm.Name, frm.Controls(i).Controls(j).Controls(k).Name, frm.Controls(i).Controls(j).Controls(k).Text)
                                        End If
                                    Next
                                End If
                            End If
                        Next
                    End If
                End If
                'データグリッドビュー
                If TypeOf frm.Controls(i) Is DataGridView Then
                    Dim objGrid As DataGridView
                    objGrid = frm.Controls(i)
                    For j As Integer = 0 To objGrid.ColumnCount - 1
                        ' Keys are column names, so columns with the same name in different grids
                        ' on one form share one entry.
                        objGrid.Columns(j).HeaderText = funcstrTranslatestr(frm.Name, objGrid.Columns(j).Name, objGrid.Columns(j).HeaderText)
                    Next
                    objGrid.Invalidate()
                End If
                'スプレッド
                If TypeOf frm.Controls(i) Is CustomSpread Then
                    Dim objSpread As CustomSpread
                    objSpread = frm.Controls(i)
                    ' Only the active sheet's column header is translated; other sheets keep their
                    ' text.
                    For j As Integer = 0 To objSpread.ActiveSheet.ColumnHeader.Columns.Count - 1
                        For k As Integer = 0 To objSpread.ActiveSheet.ColumnHeader.Rows.Count - 1
                            ' Keys are built from header row then column, so header row 0, column
                            ' 2 looks up lbl_0_2, with the cell's current Text as default.
                            Dim ts As String = funcstrTranslatestr(frm.Name, "lbl_" + CStr(k) + "_" + CStr(j), objSpread.ActiveSheet.ColumnHeader.Cells(k, j).Text)
                            ' Button and check box cell types draw their own label, so the
                            ' translation goes to the cell type's Text or Caption instead of the
                            ' cell's Text.
                            If TypeOf objSpread.ActiveSheet.ColumnHeader.Cells.Get(k, j).CellType Is FarPoint.Win.Spread.CellType.ButtonCellType Then
                                CType(objSpread.ActiveSheet.ColumnHeader.Cells.Get(k, j).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Text = ts
                            ElseIf TypeOf objSpread.ActiveSheet.ColumnHeader.Cells.Get(k, j).CellType Is FarPoint.Win.Spread.CellType.CheckBoxCellType Then
                                CType(objSpread.ActiveSheet.ColumnHeader.Cells.Get(k, j).CellType, FarPoint.Win.Spread.CellType.CheckBoxCellType).Caption = ts
                            Else
                                objSpread.ActiveSheet.ColumnHeader.Cells(k, j).Text = ts
                            End If
                        Next
                    Next
                End If
                'MenuStrip
                If TypeOf frm.Controls(i) Is ToolStrip Then
                    Dim objToolStrip As ToolStrip
                    objToolStrip = frm.Controls(i)
                    ' Only ToolStripMenuItem items are translated, and only three menu levels are
                    ' translated.
                    For j As Integer = 0 To objToolStrip.Items.Count - 1
                        ' TryCast yields Nothing for separators and other items that are not menu
                        ' items, and Continue For skips them along with anything below them.
                        Dim objToolStripMenuItem = TryCast(objToolStrip.Items(j), ToolStripMenuItem)
                        If objToolStripMenuItem Is Nothing Then Continue For
                        objToolStripMenuItem.Text = funcstrTranslatestr(frm.Name, objToolStripMenuItem.Name, objToolStripMenuItem.Text)
                        For k As Integer = 0 To objToolStripMenuItem.DropDownItems.Count - 1
                            Dim objToolStripMenuItem1 = TryCast(objToolStripMenuItem.DropDownItems(k), ToolStripMenuItem)
                            If objToolStripMenuItem1 Is Nothing Then Continue For
                            objToolStripMenuItem1.Text = funcstrTranslatestr(frm.Name, objToolStripMenuItem1.Name, objToolStripMenuItem1.Text)
                            For l As Integer = 0 To objToolStripMenuItem1.DropDownItems.Count - 1
                                Dim objToolStripMenuItem2 = TryCast(objToolStripMenuItem1.DropDownItems(l), ToolStripMenuItem)
                                If objToolStripMenuItem2 Is Nothing Then Continue For
                                objToolStripMenuItem2.Text = funcstrTranslatestr(frm.Name, objToolStripMenuItem2.Name, objToolStripMenuItem2.Text)
                            Next
                        Next
                    Next
                End If
            Next
        Catch _e As Exception
            Throw _e
        End Try

    End Sub

End Class
