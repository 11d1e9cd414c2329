Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' 国コンボボックス
''' The country list of the client and publisher/authorizer windows. It fills its own DataSource,
''' a DataTable with the columns Code, Name_Jp, Name_En and Name_Ch; Code is the value written to
''' the XML (ISO 3166 alpha-2). The first row is blank, so that "no country" can be selected.
''' </summary>
Public Class pulCountry
    Inherits ComboBox

#Region "定数定義"

    ''' <summary>
    ''' 表示言語
    ''' Two spellings are used by the callers; they are equal per language.
    ''' </summary>
    Public Enum enmLanguageFlg
        Japanese = 0
        English = 1
        Chinese = 2
        JP = Japanese
        EN = English
        CN = Chinese
    End Enum

    Private Const C_CODE As String = "Code"
    Private Const C_NAME_JP As String = "Name_Jp"
    Private Const C_NAME_EN As String = "Name_En"
    Private Const C_NAME_CH As String = "Name_Ch"

    ''' <summary>
    ''' 国一覧（コード、日本語名、英語名、中国語名）
    ''' </summary>
    Private Shared ReadOnly C_COUNTRY_LIST As String()() = New String()() { _
        New String() {"", "", "", ""}, _
        New String() {"JP", "日本", "Japan", "日本"}, _
        New String() {"CN", "中国", "China", "中国"}, _
        New String() {"KR", "韓国", "Korea, Republic of", "韩国"}, _
        New String() {"IN", "インド", "India", "印度"}, _
        New String() {"ID", "インドネシア", "Indonesia", "印度尼西亚"}, _
        New String() {"MY", "マレーシア", "Malaysia", "马来西亚"}, _
        New String() {"PH", "フィリピン", "Philippines", "菲律宾"}, _
        New String() {"SG", "シンガポール", "Singapore", "新加坡"}, _
        New String() {"TH", "タイ", "Thailand", "泰国"}, _
        New String() {"VN", "ベトナム", "Viet Nam", "越南"}, _
        New String() {"US", "アメリカ合衆国", "United States of America", "美国"}, _
        New String() {"DE", "ドイツ", "Germany", "德国"}, _
        New String() {"FR", "フランス", "France", "法国"}, _
        New String() {"GB", "イギリス", "United Kingdom", "英国"}}

#End Region

#Region "プロパティー定義"

    ''' <summary>
    ''' 表示言語。subRefresh で一覧に反映する。
    ''' </summary>
    Public Property LanguageFlg As enmLanguageFlg = enmLanguageFlg.Japanese

#End Region

    ''' <summary>
    ''' コンストラクタ。国一覧をデータソースにセットする。
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Dim dtbCountry As New DataTable("Country")
        dtbCountry.Columns.Add(C_CODE, GetType(String))
        dtbCountry.Columns.Add(C_NAME_JP, GetType(String))
        dtbCountry.Columns.Add(C_NAME_EN, GetType(String))
        dtbCountry.Columns.Add(C_NAME_CH, GetType(String))
        For Each strCountry As String() In C_COUNTRY_LIST
            dtbCountry.Rows.Add(strCountry)
        Next

        Me.DisplayMember = C_NAME_JP
        Me.ValueMember = C_CODE
        Me.DataSource = dtbCountry
    End Sub

    ''' <summary>
    ''' 国名を LanguageFlg の言語で表示し直す。選択中の国はそのまま。
    ''' </summary>
    Public Sub subRefresh()
        Dim objValue As Object = Me.SelectedValue

        Select Case LanguageFlg
            Case enmLanguageFlg.English
                Me.DisplayMember = C_NAME_EN
            Case enmLanguageFlg.Chinese
                Me.DisplayMember = C_NAME_CH
            Case Else
                Me.DisplayMember = C_NAME_JP
        End Select

        If objValue IsNot Nothing Then
            Me.SelectedValue = objValue
        End If
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' 項目の高さを画面の DPI に合わせる（CommonUtils.P_SubSetItemHeight と同じ）。
    ''' </summary>
    Public Sub subSetItemHeight()
        CommonUtils.P_SubSetItemHeight(Me)
    End Sub

    ''' <summary>
    ''' 項目を描画する。デザイナが DrawMode を OwnerDrawFixed にするので、国名はここで描く。
    ''' </summary>
    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        Dim strText As String

        e.DrawBackground()
        If e.Index > -1 Then
            strText = Me.GetItemText(Me.Items(e.Index))
        Else
            strText = Me.Text
        End If
        Using objBrush As New SolidBrush(e.ForeColor)
            Dim sngY As Single = (e.Bounds.Height - e.Graphics.MeasureString(strText, Me.Font).Height) / 2
            e.Graphics.DrawString(strText, Me.Font, objBrush, e.Bounds.X, e.Bounds.Y + sngY)
        End Using
        e.DrawFocusRectangle()

        MyBase.OnDrawItem(e)
    End Sub

End Class
