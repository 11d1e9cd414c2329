Imports System.ComponentModel

''' <summary>
''' Typed DataSet shared by the saves, the error check, the Excel output, the ingredient screen and
''' the XML readers and writers. It has the shape of a designer-generated typed DataSet, but holds
''' only the tables, columns and members the code uses.
''' </summary>
''' <remarks>
''' Column order is part of the contract where the code works by position:
''' ErrorDataTable columns 0-5 (CommonUtils.P_SubSetMsg), the ...DTB tables and C_Substance
''' (C_BasicInfo.subSet..., IMJ01) and every table written to Excel (CommonExcel.funcBoolSetExcelRange).
''' </remarks>
<DesignerCategory("code"), ToolboxItem(True)>
Partial Public Class CommonDataSet
    Inherits DataSet

    ''' <summary>
    ''' Builds the whole schema up front: each table constructor defines its own columns, and the
    ''' table is added under its TableName, which is the key the properties below use to find it.
    ''' BeginInit and EndInit wrap the adds so the DataSet treats them as one initialization.
    ''' Tables.Add rejects a second table with a name already in the collection, so every table
    ''' class must keep a distinct name.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        ' DataSetName is the name the DataSet carries when it is written or read with its own XML
        ' methods. It becomes the root element of that XML, so renaming it changes the XML shape.
        Me.DataSetName = "CommonDataSet"
        ' The order of Add fixes each table's index in Tables. Lookups by name, as in the
        ' properties below, do not depend on it. Code that indexes Tables by number does.
        Me.Tables.Add(New IngredientInfoDataTableDataTable())
        Me.Tables.Add(New ErrorDataTableDataTable())
        Me.Tables.Add(New RegulationDataTableDataTable())
        Me.Tables.Add(New ProductDataTableDataTable())
        Me.Tables.Add(New C_ProductDataTableDataTable())
        Me.Tables.Add(New MaterialDataTableDataTable())
        Me.Tables.Add(New SubstanceDataTableDataTable())
        Me.Tables.Add(New UsePartDataTableDataTable())
        ' The tables from here through C_Substance hold Excel output blocks, as their class
        ' comments describe.
        Me.Tables.Add(New C_IngredientInfoDTBDataTable())
        Me.Tables.Add(New C_ProductDTBDataTable())
        Me.Tables.Add(New C_ProductInfoDTBDataTable())
        Me.Tables.Add(New C_PublishAuthorizerDTBDataTable())
        Me.Tables.Add(New C_KanriTaioDTBDataTable())
        Me.Tables.Add(New C_BasicInfoDTBDataTable())
        ' C_Substance is added under the name "C_Substance" and has no property below, so code
        ' reaches it through Tables("C_Substance").
        Me.Tables.Add(New C_SubstanceDataTable())
        ' EndInit closes the initialization begun above. After this point the DataSet holds all
        ' fifteen tables with empty Rows collections.
        Me.EndInit()
    End Sub

#Region "DataSet table properties"

    ''' <summary>
    ''' Browsable(False) hides the table from a property grid. Content makes designer serialization
    ''' write the table's contents instead of a reference. Neither attribute affects reads at run
    ''' time.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property IngredientInfoDataTable() As IngredientInfoDataTableDataTable
        Get
            ' Tables(name) returns Nothing when no table has this name, and CType of Nothing is
            ' Nothing. A renamed table therefore shows up as a null property, not an exception
            ' here. A table of another class registered under this name would throw
            ' InvalidCastException instead.
            Return CType(Me.Tables("IngredientInfoDataTable"), IngredientInfoDataTableDataTable)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property ErrorDataTable() As ErrorDataTableDataTable
        Get
            ' The string must equal the name ErrorDataTableDataTable passes to its base
            ' constructor. If the two differ, this returns Nothing.
            Return CType(Me.Tables("ErrorDataTable"), ErrorDataTableDataTable)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property C_ProductDataTable() As C_ProductDataTableDataTable
        Get
            ' Returns the table of the main screen's product row. It is looked up under
            ' "C_ProductDataTable", not under the class name C_ProductDataTableDataTable.
            Return CType(Me.Tables("C_ProductDataTable"), C_ProductDataTableDataTable)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property C_IngredientInfoDTB() As C_IngredientInfoDTBDataTable
        Get
            ' Returns the Excel ingredient table. Callers fill it by position, so they depend on
            ' its column order as well as its name.
            Return CType(Me.Tables("C_IngredientInfoDTB"), C_IngredientInfoDTBDataTable)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property C_ProductInfoDTB() As C_ProductInfoDTBDataTable
        Get
            ' Looks up the selected-products table by the same string its constructor passes as
            ' TableName.
            Return CType(Me.Tables("C_ProductInfoDTB"), C_ProductInfoDTBDataTable)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property C_PublishAuthorizerDTB() As C_PublishAuthorizerDTBDataTable
        Get
            ' The publisher and authorizer block. Only its one column "値" holds data, one row per
            ' sheet value.
            Return CType(Me.Tables("C_PublishAuthorizerDTB"), C_PublishAuthorizerDTBDataTable)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property C_KanriTaioDTB() As C_KanriTaioDTBDataTable
        Get
            ' The regulation version block. Its name string must match C_KanriTaioDTBDataTable's
            ' constructor.
            Return CType(Me.Tables("C_KanriTaioDTB"), C_KanriTaioDTBDataTable)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property C_BasicInfoDTB() As C_BasicInfoDTBDataTable
        Get
            ' The basic information block. RegulationDataTable, ProductDataTable,
            ' MaterialDataTable, SubstanceDataTable and UsePartDataTable have no property like
            ' this one, so callers reach them through Tables by name.
            Return CType(Me.Tables("C_BasicInfoDTB"), C_BasicInfoDTBDataTable)
        End Get
    End Property

#End Region

#Region "Shared base classes"

    ''' <summary>
    ''' Common part of the typed tables: the typed row type for NewRow(), the typed indexer and
    ''' Count. Each table overrides CreateInstance, so Copy() and Clone() return the typed table
    ''' class, and NewRowFromBuilder, so NewRow() and the rows it adds are the typed row class.
    ''' </summary>
    Public MustInherit Class TypedDataTable(Of TRow As DataRow)
        Inherits TypedTableBase(Of TRow)

        ''' <summary>
        ''' MyBase.New() creates an empty table, and the name is set afterwards. That name is the
        ''' key DataSet lookups use. Subclass constructors then call AddColumns, so every column
        ''' exists before the first row is built.
        ''' </summary>
        Protected Sub New(ByVal strTableName As String)
            MyBase.New()
            Me.TableName = strTableName
        End Sub

        ''' <summary>Appends columns of one type, in the order given.</summary>
        Protected Sub AddColumns(ByVal typColumn As Type, ByVal objDefault As Object, ByVal ParamArray strNames() As String)
            ' Each name is appended after the columns already present, so ordinals follow call
            ' order. In IngredientInfoDataTable the first call fills ordinals 0-15, 任意報告物質該当 takes
            ' 16, the second String call takes 17-30, and RowNo through NewQualiNo take 31-34, 35
            ' columns in all.
            For Each strName As String In strNames
                ' A Nothing expression makes an ordinary stored column rather than a computed one.
                ' MappingType.Element makes the column a child element, not an attribute, when the
                ' DataSet is written as XML.
                Dim dcColumn As New DataColumn(strName, typColumn, Nothing, MappingType.Element)
                ' A Nothing default leaves the column without one, so new rows hold DBNull there.
                ' String.Empty and False are not Nothing, so they become the starting value of
                ' every NewRow().
                If objDefault IsNot Nothing Then
                    dcColumn.DefaultValue = objDefault
                End If
                ' Columns.Add throws DuplicateNameException when the table already has a column of
                ' that name. The names in one constructor's lists must therefore all differ.
                Me.Columns.Add(dcColumn)
            Next
        End Sub

        ''' <summary>
        ''' Counts every entry in Rows, including rows marked Deleted that AcceptChanges has not yet
        ''' removed. It can therefore be larger than the number of rows a DataView shows.
        ''' </summary>
        <Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Typed access by position over Rows. The cast holds only because each subclass's
        ''' NewRowFromBuilder makes every row a TRow. An index outside 0 to Count - 1 throws
        ''' IndexOutOfRangeException.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As TRow
            Get
                Return CType(Me.Rows(index), TRow)
            End Get
        End Property

        ''' <summary>
        ''' Reports TRow as the row class, matching the class NewRowFromBuilder creates in each
        ''' subclass.
        ''' </summary>
        Protected Overrides Function GetRowType() As Type
            Return GetType(TRow)
        End Function
    End Class

    ''' <summary>
    ''' Common part of the typed rows: column values read and written by column name.
    ''' </summary>
    Public MustInherit Class TypedDataRow
        Inherits DataRow

        ''' <summary>
        ''' Rows are created by the DataTable, not by callers. The builder it supplies is passed on
        ''' unchanged.
        ''' </summary>
        Protected Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>As generated code: a DBNull value throws StrongTypingException.</summary>
        Protected Function GetValue(Of T)(ByVal strColumn As String) As T
            ' The lookup is by column name. A name not in the table throws ArgumentException, so
            ' each property's string must match its table's constructor exactly.
            Dim objValue As Object = Me(strColumn)
            ' Worked case: ErrorDataTable's ColumnNo has no default, so on a fresh row it is
            ' DBNull and ColumnNo's getter throws here. Callers check IsColumnNoNull first.
            If objValue Is DBNull.Value Then
                Throw New StrongTypingException("The value for column '" & strColumn & "' in table '" &
                                                Me.Table.TableName & "' is DBNull.", Nothing)
            End If
            ' CType to a type parameter casts or unboxes without conversion, so T must be the
            ' column's own type: Integer for Integer columns, String for String columns.
            Return CType(objValue, T)
        End Function

        ''' <summary>For the columns whose null value is empty: DBNull reads as String.Empty.</summary>
        Protected Function GetStringOrEmpty(ByVal strColumn As String) As String
            ' Worked case: C_ProductDataTable columns have no default, so a fresh row's 製品名 is
            ' DBNull and this returns "" instead of throwing. A column holding "" also returns "",
            ' so the caller sees no difference between the two.
            Dim objValue As Object = Me(strColumn)
            If objValue Is DBNull.Value Then
                Return String.Empty
            End If
            Return CType(objValue, String)
        End Function

        ''' <summary>
        ''' Assigning Nothing stores DBNull. A value of another type is converted to the column type
        ''' by the DataColumn, or rejected with an exception; for example "" into an Integer column
        ''' fails.
        ''' </summary>
        Protected Sub SetValue(ByVal strColumn As String, ByVal objValue As Object)
            Me(strColumn) = objValue
        End Sub

        ''' <summary>
        ''' True only for DBNull. A column whose default is String.Empty therefore reports False on
        ''' a new row, even though its getter returns an empty string either way.
        ''' </summary>
        Protected Function IsColumnNull(ByVal strColumn As String) As Boolean
            Return Me.IsNull(strColumn)
        End Function
    End Class

#End Region

#Region "IngredientInfoDataTable"

    ''' <summary>
    ''' Ingredient rows of one product (the ingredient screen's grid, the XML readers and writers).
    ''' The grid binds its columns by name. New rows start with empty strings and False, because
    ''' the blank-row check and the Excel output read columns that a new row never sets, and the
    ''' String columns read a null (a cell cleared in the grid) as String.Empty.
    ''' </summary>
    Public Class IngredientInfoDataTableDataTable
        Inherits TypedDataTable(Of IngredientInfoDataTableRow)

        ''' <summary>
        ''' Defines 35 columns in a fixed order. The String and Boolean columns get defaults, so a
        ''' new row reads "" or False without throwing. The four Integer columns get none.
        ''' </summary>
        Public Sub New()
            MyBase.New("IngredientInfoDataTable")
            AddColumns(GetType(String), String.Empty,
                       "階層名称", "階層員数", "部品名称", "部品員数", "材質用途", "材質分類ID", "材質分類記号",
                       "材質名称", "材質質量", "材質単位", "材質公的規格", "材質コメント",
                       "物質群", "CAS番号", "含有率", "物質コメント")
            ' False is the default because the getter uses GetValue, which throws on DBNull.
            ' Without it, reading a new row's flag would throw StrongTypingException.
            AddColumns(GetType(Boolean), False, "任意報告物質該当")
            AddColumns(GetType(String), String.Empty,
                       "LR01", "LR02", "LR03", "LR04", "LR05", "LR06", "LR07", "IC01", "IC02",
                       "RoHS_Inapplicability", "ELV_Inapplicability", "RoHS用途コード", "EVL用途コード", "NewFlg")
            ' No default here. RowNo, NewClassNo, NewPartsNo and NewQualiNo start as DBNull, and
            ' their getters throw StrongTypingException until a caller assigns them.
            AddColumns(GetType(Integer), Nothing, "RowNo", "NewClassNo", "NewPartsNo", "NewQualiNo")
        End Sub

        ''' <summary>
        ''' Returns a detached row that already carries the defaults. It joins the table only when
        ''' passed to Rows.Add.
        ''' </summary>
        Public Function NewIngredientInfoDataTableRow() As IngredientInfoDataTableRow
            Return CType(Me.NewRow(), IngredientInfoDataTableRow)
        End Function

        ''' <summary>
        ''' DataTable.Clone and Copy build their new table through CreateInstance, so a copy is this
        ''' class again, carrying the columns its constructor defines.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New IngredientInfoDataTableDataTable()
        End Function

        ''' <summary>
        ''' DataTable calls this for every row it makes, whether through NewRow, Rows.Add with
        ''' values, Merge or loading. Every row in the table is therefore an
        ''' IngredientInfoDataTableRow, and the Item cast relies on that.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New IngredientInfoDataTableRow(builder)
        End Function
    End Class

    ''' <summary>
    ''' One ingredient line. Every String property reads through GetStringOrEmpty, so a new row
    ''' (default "") and a cleared cell (DBNull) both read as "".
    ''' </summary>
    Public Class IngredientInfoDataTableRow
        Inherits TypedDataRow

        ''' <summary>
        ''' Friend keeps construction inside the assembly. Outside code obtains rows from the
        ''' table's NewRow.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>
        ''' Setting Nothing stores DBNull, and the getter turns that back into "". Code that must
        ''' tell the two states apart checks IsNull("階層名称") on the row.
        ''' </summary>
        Public Property 階層名称() As String
            Get
                Return GetStringOrEmpty("階層名称")
            End Get
            Set(ByVal value As String)
                SetValue("階層名称", value)
            End Set
        End Property

        ''' <summary>
        ''' Counts such as this are kept as text. The table applies no numeric check when they are
        ''' set.
        ''' </summary>
        Public Property 階層員数() As String
            Get
                Return GetStringOrEmpty("階層員数")
            End Get
            Set(ByVal value As String)
                SetValue("階層員数", value)
            End Set
        End Property

        Public Property 部品名称() As String
            Get
                Return GetStringOrEmpty("部品名称")
            End Get
            Set(ByVal value As String)
                SetValue("部品名称", value)
            End Set
        End Property

        Public Property 部品員数() As String
            Get
                Return GetStringOrEmpty("部品員数")
            End Get
            Set(ByVal value As String)
                SetValue("部品員数", value)
            End Set
        End Property

        Public Property 材質用途() As String
            Get
                Return GetStringOrEmpty("材質用途")
            End Get
            Set(ByVal value As String)
                SetValue("材質用途", value)
            End Set
        End Property

        ''' <summary>
        ''' Held as a String column, not a number, so any text the grid or the XML supplies is
        ''' accepted.
        ''' </summary>
        Public Property 材質分類ID() As String
            Get
                Return GetStringOrEmpty("材質分類ID")
            End Get
            Set(ByVal value As String)
                SetValue("材質分類ID", value)
            End Set
        End Property

        Public Property 材質分類記号() As String
            Get
                Return GetStringOrEmpty("材質分類記号")
            End Get
            Set(ByVal value As String)
                SetValue("材質分類記号", value)
            End Set
        End Property

        Public Property 材質名称() As String
            Get
                Return GetStringOrEmpty("材質名称")
            End Get
            Set(ByVal value As String)
                SetValue("材質名称", value)
            End Set
        End Property

        ''' <summary>
        ''' The value is stored as text beside its unit column 材質単位. Neither column is checked
        ''' against the other here.
        ''' </summary>
        Public Property 材質質量() As String
            Get
                Return GetStringOrEmpty("材質質量")
            End Get
            Set(ByVal value As String)
                SetValue("材質質量", value)
            End Set
        End Property

        Public Property 材質単位() As String
            Get
                Return GetStringOrEmpty("材質単位")
            End Get
            Set(ByVal value As String)
                SetValue("材質単位", value)
            End Set
        End Property

        Public Property 材質公的規格() As String
            Get
                Return GetStringOrEmpty("材質公的規格")
            End Get
            Set(ByVal value As String)
                SetValue("材質公的規格", value)
            End Set
        End Property

        Public Property 材質コメント() As String
            Get
                Return GetStringOrEmpty("材質コメント")
            End Get
            Set(ByVal value As String)
                SetValue("材質コメント", value)
            End Set
        End Property

        Public Property 物質群() As String
            Get
                Return GetStringOrEmpty("物質群")
            End Get
            Set(ByVal value As String)
                SetValue("物質群", value)
            End Set
        End Property

        ''' <summary>
        ''' Reads "" both for the default and for DBNull. IsCAS番号Null is the only member of this row
        ''' that tells them apart.
        ''' </summary>
        Public Property CAS番号() As String
            Get
                Return GetStringOrEmpty("CAS番号")
            End Get
            Set(ByVal value As String)
                SetValue("CAS番号", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored as a String. Nothing here parses it or limits its range.
        ''' </summary>
        Public Property 含有率() As String
            Get
                Return GetStringOrEmpty("含有率")
            End Get
            Set(ByVal value As String)
                SetValue("含有率", value)
            End Set
        End Property

        Public Property 物質コメント() As String
            Get
                Return GetStringOrEmpty("物質コメント")
            End Get
            Set(ByVal value As String)
                SetValue("物質コメント", value)
            End Set
        End Property

        ''' <summary>
        ''' The only Boolean column, and the only String-free getter besides the Integer ones. It
        ''' reads through GetValue, so a DBNull written through the row's indexer would throw. The
        ''' setter cannot write DBNull, because a Boolean Nothing passed to it is False.
        ''' </summary>
        Public Property 任意報告物質該当() As Boolean
            Get
                Return GetValue(Of Boolean)("任意報告物質該当")
            End Get
            Set(ByVal value As Boolean)
                SetValue("任意報告物質該当", value)
            End Set
        End Property

        ''' <summary>
        ''' LR01 through LR07, IC01 and IC02 sit at ordinals 17-25 and read "" when empty, like the
        ''' other String columns.
        ''' </summary>
        Public Property LR01() As String
            Get
                Return GetStringOrEmpty("LR01")
            End Get
            Set(ByVal value As String)
                SetValue("LR01", value)
            End Set
        End Property

        Public Property LR02() As String
            Get
                Return GetStringOrEmpty("LR02")
            End Get
            Set(ByVal value As String)
                SetValue("LR02", value)
            End Set
        End Property

        Public Property LR03() As String
            Get
                Return GetStringOrEmpty("LR03")
            End Get
            Set(ByVal value As String)
                SetValue("LR03", value)
            End Set
        End Property

        Public Property LR04() As String
            Get
                Return GetStringOrEmpty("LR04")
            End Get
            Set(ByVal value As String)
                SetValue("LR04", value)
            End Set
        End Property

        Public Property LR05() As String
            Get
                Return GetStringOrEmpty("LR05")
            End Get
            Set(ByVal value As String)
                SetValue("LR05", value)
            End Set
        End Property

        Public Property LR06() As String
            Get
                Return GetStringOrEmpty("LR06")
            End Get
            Set(ByVal value As String)
                SetValue("LR06", value)
            End Set
        End Property

        Public Property LR07() As String
            Get
                Return GetStringOrEmpty("LR07")
            End Get
            Set(ByVal value As String)
                SetValue("LR07", value)
            End Set
        End Property

        Public Property IC01() As String
            Get
                Return GetStringOrEmpty("IC01")
            End Get
            Set(ByVal value As String)
                SetValue("IC01", value)
            End Set
        End Property

        Public Property IC02() As String
            Get
                Return GetStringOrEmpty("IC02")
            End Get
            Set(ByVal value As String)
                SetValue("IC02", value)
            End Set
        End Property

        ''' <summary>
        ''' Default "" like the LR and IC columns. The Excel and XML code reads these without a null
        ''' check.
        ''' </summary>
        Public Property RoHS_Inapplicability() As String
            Get
                Return GetStringOrEmpty("RoHS_Inapplicability")
            End Get
            Set(ByVal value As String)
                SetValue("RoHS_Inapplicability", value)
            End Set
        End Property

        Public Property ELV_Inapplicability() As String
            Get
                Return GetStringOrEmpty("ELV_Inapplicability")
            End Get
            Set(ByVal value As String)
                SetValue("ELV_Inapplicability", value)
            End Set
        End Property

        Public Property RoHS用途コード() As String
            Get
                Return GetStringOrEmpty("RoHS用途コード")
            End Get
            Set(ByVal value As String)
                SetValue("RoHS用途コード", value)
            End Set
        End Property

        Public Property EVL用途コード() As String
            Get
                Return GetStringOrEmpty("EVL用途コード")
            End Get
            Set(ByVal value As String)
                SetValue("EVL用途コード", value)
            End Set
        End Property

        ''' <summary>
        ''' Kept as a String column with an empty default, not as a Boolean.
        ''' </summary>
        Public Property NewFlg() As String
            Get
                Return GetStringOrEmpty("NewFlg")
            End Get
            Set(ByVal value As String)
                SetValue("NewFlg", value)
            End Set
        End Property

        ''' <summary>
        ''' The getter throws StrongTypingException on a row where RowNo was never set, because the
        ''' column has no default.
        ''' </summary>
        Public Property RowNo() As Integer
            Get
                Return GetValue(Of Integer)("RowNo")
            End Get
            Set(ByVal value As Integer)
                SetValue("RowNo", value)
            End Set
        End Property

        ''' <summary>
        ''' NewClassNo, NewPartsNo and NewQualiNo behave like RowNo: they are Integer, have no
        ''' default, and throw until set.
        ''' </summary>
        Public Property NewClassNo() As Integer
            Get
                Return GetValue(Of Integer)("NewClassNo")
            End Get
            Set(ByVal value As Integer)
                SetValue("NewClassNo", value)
            End Set
        End Property

        Public Property NewPartsNo() As Integer
            Get
                Return GetValue(Of Integer)("NewPartsNo")
            End Get
            Set(ByVal value As Integer)
                SetValue("NewPartsNo", value)
            End Set
        End Property

        Public Property NewQualiNo() As Integer
            Get
                Return GetValue(Of Integer)("NewQualiNo")
            End Get
            Set(ByVal value As Integer)
                SetValue("NewQualiNo", value)
            End Set
        End Property

        ''' <summary>
        ''' Worked case: a new row holds "" and returns False. After CAS番号 is set to Nothing (a cell
        ''' cleared in the grid), the column holds DBNull and this returns True, while the property
        ''' still reads "".
        ''' </summary>
        Public Function IsCAS番号Null() As Boolean
            Return IsColumnNull("CAS番号")
        End Function
    End Class

#End Region

#Region "ErrorDataTable"

    ''' <summary>
    ''' Error list. CommonUtils.P_SubSetMsg writes columns 0-5 by position, so the first six
    ''' columns are, in order: kind, screen name, line number, item name, message, message code.
    ''' </summary>
    Public Class ErrorDataTableDataTable
        Inherits TypedDataTable(Of ErrorDataTableRow)

        ''' <summary>
        ''' Ten columns with no defaults: eight Strings at ordinals 0-7, then RowNo at 8 and
        ''' ColumnNo at 9. Writing by position into 0-5 depends on 種別 through エラーID staying first
        ''' and in this order.
        ''' </summary>
        Public Sub New()
            MyBase.New("ErrorDataTable")
            AddColumns(GetType(String), Nothing, "種別", "画面名", "行番号", "項目名", "エラー内容", "エラーID", "項目ID", "FormID")
            AddColumns(GetType(Integer), Nothing, "RowNo", "ColumnNo")
        End Sub

        ''' <summary>
        ''' Returns a detached row with every column DBNull. Each value that will later be read must
        ''' be set before the row is added.
        ''' </summary>
        Public Function NewErrorDataTableRow() As ErrorDataTableRow
            Return CType(Me.NewRow(), ErrorDataTableRow)
        End Function

        ''' <summary>
        ''' Clone and Copy create their table through this method, so a copied error list keeps the
        ''' typed class.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ErrorDataTableDataTable()
        End Function

        ''' <summary>
        ''' Makes every row of the error list an ErrorDataTableRow, which the typed indexer relies
        ''' on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ErrorDataTableRow(builder)
        End Function
    End Class

    ''' <summary>
    ''' Every getter uses GetValue, so any column left DBNull throws on read. For example, a row
    ''' that only received values in columns 0-5 throws when 項目ID, FormID, RowNo or ColumnNo is
    ''' read.
    ''' </summary>
    Public Class ErrorDataTableRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>
        ''' Ordinal 0. It has to remain the first column for the positional writer.
        ''' </summary>
        Public Property 種別() As String
            Get
                Return GetValue(Of String)("種別")
            End Get
            Set(ByVal value As String)
                SetValue("種別", value)
            End Set
        End Property

        Public Property 画面名() As String
            Get
                Return GetValue(Of String)("画面名")
            End Get
            Set(ByVal value As String)
                SetValue("画面名", value)
            End Set
        End Property

        ''' <summary>
        ''' Ordinal 2 and a String, separate from the Integer RowNo at ordinal 8. Each is set on its
        ''' own.
        ''' </summary>
        Public Property 行番号() As String
            Get
                Return GetValue(Of String)("行番号")
            End Get
            Set(ByVal value As String)
                SetValue("行番号", value)
            End Set
        End Property

        Public Property 項目名() As String
            Get
                Return GetValue(Of String)("項目名")
            End Get
            Set(ByVal value As String)
                SetValue("項目名", value)
            End Set
        End Property

        Public Property エラー内容() As String
            Get
                Return GetValue(Of String)("エラー内容")
            End Get
            Set(ByVal value As String)
                SetValue("エラー内容", value)
            End Set
        End Property

        ''' <summary>
        ''' Ordinal 5, the last of the six positional columns. A column inserted before it shifts
        ''' the message code into the wrong place.
        ''' </summary>
        Public Property エラーID() As String
            Get
                Return GetValue(Of String)("エラーID")
            End Get
            Set(ByVal value As String)
                SetValue("エラーID", value)
            End Set
        End Property

        ''' <summary>
        ''' Ordinal 6. It lies outside the positional range, so it is set only when code writes it
        ''' by name or through this property.
        ''' </summary>
        Public Property 項目ID() As String
            Get
                Return GetValue(Of String)("項目ID")
            End Get
            Set(ByVal value As String)
                SetValue("項目ID", value)
            End Set
        End Property

        Public Property FormID() As String
            Get
                Return GetValue(Of String)("FormID")
            End Get
            Set(ByVal value As String)
                SetValue("FormID", value)
            End Set
        End Property

        ''' <summary>
        ''' Integer with no default. It throws until set.
        ''' </summary>
        Public Property RowNo() As Integer
            Get
                Return GetValue(Of Integer)("RowNo")
            End Get
            Set(ByVal value As Integer)
                SetValue("RowNo", value)
            End Set
        End Property

        ''' <summary>
        ''' Integer with no default. Callers that may find it unset test IsColumnNoNull before
        ''' reading it.
        ''' </summary>
        Public Property ColumnNo() As Integer
            Get
                Return GetValue(Of Integer)("ColumnNo")
            End Get
            Set(ByVal value As Integer)
                SetValue("ColumnNo", value)
            End Set
        End Property

        ''' <summary>
        ''' True while ColumnNo holds DBNull, which is the state of every new row until ColumnNo is
        ''' assigned.
        ''' </summary>
        Public Function IsColumnNoNull() As Boolean
            Return IsColumnNull("ColumnNo")
        End Function
    End Class

#End Region

#Region "RegulationDataTable"

    ''' <summary>
    ''' Regulation rows of one product. 並び順 has no typed property; it is written by name and
    ''' used in the sort strings.
    ''' </summary>
    Public Class RegulationDataTableDataTable
        Inherits TypedDataTable(Of RegulationDataTableRow)

        ''' <summary>
        ''' Sixteen String columns with "" defaults at ordinals 0-15, then 並び順 as an Integer without
        ''' a default at ordinal 16.
        ''' </summary>
        Public Sub New()
            MyBase.New("RegulationDataTable")
            AddColumns(GetType(String), String.Empty,
                       "規制エリアID", "規制新スキーム報告ID", "IEC報告ID", "物質コード種別", "規制CAS番号", "規制物質",
                       "閾値分母", "分母", "規制含有判定", "規制含有率", "規制含有量", "単位", "規制用途コード",
                       "規制使用用途", "規制使用部位", "規制コメント")
            ' Because 並び順 is typed Integer, a sort string on it orders numbers numerically: 2
            ' comes before 10, whereas as text "10" would sort before "2".
            AddColumns(GetType(Integer), Nothing, "並び順")
        End Sub

        ''' <summary>
        ''' The new row starts with "" in every String column and DBNull in 並び順, which must be set
        ''' by name.
        ''' </summary>
        Public Function NewRegulationDataTableRow() As RegulationDataTableRow
            Return CType(Me.NewRow(), RegulationDataTableRow)
        End Function

        ''' <summary>
        ''' Clone and Copy of the regulation rows return this class through this method.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New RegulationDataTableDataTable()
        End Function

        ''' <summary>
        ''' Makes every row a RegulationDataTableRow, including rows added by Rows.Add with values.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New RegulationDataTableRow(builder)
        End Function
    End Class

    ''' <summary>
    ''' The getters use GetValue, but the "" defaults mean a new row reads without throwing. Only a
    ''' column explicitly set to Nothing or DBNull makes a getter throw.
    ''' </summary>
    Public Class RegulationDataTableRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property 規制エリアID() As String
            Get
                Return GetValue(Of String)("規制エリアID")
            End Get
            Set(ByVal value As String)
                SetValue("規制エリアID", value)
            End Set
        End Property

        Public Property 規制新スキーム報告ID() As String
            Get
                Return GetValue(Of String)("規制新スキーム報告ID")
            End Get
            Set(ByVal value As String)
                SetValue("規制新スキーム報告ID", value)
            End Set
        End Property

        Public Property IEC報告ID() As String
            Get
                Return GetValue(Of String)("IEC報告ID")
            End Get
            Set(ByVal value As String)
                SetValue("IEC報告ID", value)
            End Set
        End Property

        Public Property 物質コード種別() As String
            Get
                Return GetValue(Of String)("物質コード種別")
            End Get
            Set(ByVal value As String)
                SetValue("物質コード種別", value)
            End Set
        End Property

        ''' <summary>
        ''' A String like the ingredient CAS番号. No format is enforced by the table.
        ''' </summary>
        Public Property 規制CAS番号() As String
            Get
                Return GetValue(Of String)("規制CAS番号")
            End Get
            Set(ByVal value As String)
                SetValue("規制CAS番号", value)
            End Set
        End Property

        Public Property 規制物質() As String
            Get
                Return GetValue(Of String)("規制物質")
            End Get
            Set(ByVal value As String)
                SetValue("規制物質", value)
            End Set
        End Property

        ''' <summary>
        ''' 閾値分母 and 分母 are separate String columns. Nothing here relates their values.
        ''' </summary>
        Public Property 閾値分母() As String
            Get
                Return GetValue(Of String)("閾値分母")
            End Get
            Set(ByVal value As String)
                SetValue("閾値分母", value)
            End Set
        End Property

        Public Property 分母() As String
            Get
                Return GetValue(Of String)("分母")
            End Get
            Set(ByVal value As String)
                SetValue("分母", value)
            End Set
        End Property

        Public Property 規制含有判定() As String
            Get
                Return GetValue(Of String)("規制含有判定")
            End Get
            Set(ByVal value As String)
                SetValue("規制含有判定", value)
            End Set
        End Property

        ''' <summary>
        ''' 規制含有率 and 規制含有量 are stored as text, so any numeric handling happens in the code that
        ''' reads them.
        ''' </summary>
        Public Property 規制含有率() As String
            Get
                Return GetValue(Of String)("規制含有率")
            End Get
            Set(ByVal value As String)
                SetValue("規制含有率", value)
            End Set
        End Property

        Public Property 規制含有量() As String
            Get
                Return GetValue(Of String)("規制含有量")
            End Get
            Set(ByVal value As String)
                SetValue("規制含有量", value)
            End Set
        End Property

        Public Property 単位() As String
            Get
                Return GetValue(Of String)("単位")
            End Get
            Set(ByVal value As String)
                SetValue("単位", value)
            End Set
        End Property

        Public Property 規制用途コード() As String
            Get
                Return GetValue(Of String)("規制用途コード")
            End Get
            Set(ByVal value As String)
                SetValue("規制用途コード", value)
            End Set
        End Property

        Public Property 規制使用用途() As String
            Get
                Return GetValue(Of String)("規制使用用途")
            End Get
            Set(ByVal value As String)
                SetValue("規制使用用途", value)
            End Set
        End Property

        Public Property 規制使用部位() As String
            Get
                Return GetValue(Of String)("規制使用部位")
            End Get
            Set(ByVal value As String)
                SetValue("規制使用部位", value)
            End Set
        End Property

        ''' <summary>
        ''' The last String column, ordinal 15. 並び順 follows it at ordinal 16.
        ''' </summary>
        Public Property 規制コメント() As String
            Get
                Return GetValue(Of String)("規制コメント")
            End Get
            Set(ByVal value As String)
                SetValue("規制コメント", value)
            End Set
        End Property
    End Class

#End Region

#Region "ProductDataTable"

    ''' <summary>Product data handled by the XML readers and writers.</summary>
    Public Class ProductDataTableDataTable
        Inherits TypedDataTable(Of ProductDataTableRow)

        ''' <summary>
        ''' Twenty-two String columns, each with an empty default, so a new row reads "" everywhere
        ''' and no getter throws until a column is set to Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New("ProductDataTable")
            AddColumns(GetType(String), String.Empty,
                       "製品名依頼者情報", "製品品番依頼者情報", "製品名", "製品品番", "メーカ名", "シリーズ品名",
                       "発行日", "改訂日", "改訂履歴", "報告単位", "質量", "質量単位", "エリア", "含有判定", "コメント",
                       "取込XMLステータス", "規制情報入力状況", "規制情報確定日時", "成分情報入力状況", "成分情報確定日時",
                       "統合バージョン", "XMLパス")
        End Sub

        ''' <summary>
        ''' The returned row is detached and prefilled with "" in all 22 columns.
        ''' </summary>
        Public Function NewProductDataTableRow() As ProductDataTableRow
            Return CType(Me.NewRow(), ProductDataTableRow)
        End Function

        ''' <summary>
        ''' Clone and Copy of the product table return this class through this method.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ProductDataTableDataTable()
        End Function

        ''' <summary>
        ''' Makes every row a ProductDataTableRow for typed access through Item.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ProductDataTableRow(builder)
        End Function
    End Class

    ''' <summary>
    ''' Unlike C_ProductDataTableRow, these getters use GetValue. Assigning Nothing to a column
    ''' therefore makes the later read throw rather than return "".
    ''' </summary>
    Public Class ProductDataTableRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property 製品名依頼者情報() As String
            Get
                Return GetValue(Of String)("製品名依頼者情報")
            End Get
            Set(ByVal value As String)
                SetValue("製品名依頼者情報", value)
            End Set
        End Property

        Public Property 製品品番依頼者情報() As String
            Get
                Return GetValue(Of String)("製品品番依頼者情報")
            End Get
            Set(ByVal value As String)
                SetValue("製品品番依頼者情報", value)
            End Set
        End Property

        Public Property 製品名() As String
            Get
                Return GetValue(Of String)("製品名")
            End Get
            Set(ByVal value As String)
                SetValue("製品名", value)
            End Set
        End Property

        Public Property 製品品番() As String
            Get
                Return GetValue(Of String)("製品品番")
            End Get
            Set(ByVal value As String)
                SetValue("製品品番", value)
            End Set
        End Property

        Public Property メーカ名() As String
            Get
                Return GetValue(Of String)("メーカ名")
            End Get
            Set(ByVal value As String)
                SetValue("メーカ名", value)
            End Set
        End Property

        Public Property シリーズ品名() As String
            Get
                Return GetValue(Of String)("シリーズ品名")
            End Get
            Set(ByVal value As String)
                SetValue("シリーズ品名", value)
            End Set
        End Property

        ''' <summary>
        ''' The date is stored as a String, with no date parsing or validation in this table.
        ''' </summary>
        Public Property 発行日() As String
            Get
                Return GetValue(Of String)("発行日")
            End Get
            Set(ByVal value As String)
                SetValue("発行日", value)
            End Set
        End Property

        Public Property 改訂日() As String
            Get
                Return GetValue(Of String)("改訂日")
            End Get
            Set(ByVal value As String)
                SetValue("改訂日", value)
            End Set
        End Property

        Public Property 改訂履歴() As String
            Get
                Return GetValue(Of String)("改訂履歴")
            End Get
            Set(ByVal value As String)
                SetValue("改訂履歴", value)
            End Set
        End Property

        Public Property 報告単位() As String
            Get
                Return GetValue(Of String)("報告単位")
            End Get
            Set(ByVal value As String)
                SetValue("報告単位", value)
            End Set
        End Property

        ''' <summary>
        ''' Mass is kept as text, with its unit in 質量単位.
        ''' </summary>
        Public Property 質量() As String
            Get
                Return GetValue(Of String)("質量")
            End Get
            Set(ByVal value As String)
                SetValue("質量", value)
            End Set
        End Property

        Public Property 質量単位() As String
            Get
                Return GetValue(Of String)("質量単位")
            End Get
            Set(ByVal value As String)
                SetValue("質量単位", value)
            End Set
        End Property

        Public Property エリア() As String
            Get
                Return GetValue(Of String)("エリア")
            End Get
            Set(ByVal value As String)
                SetValue("エリア", value)
            End Set
        End Property

        Public Property 含有判定() As String
            Get
                Return GetValue(Of String)("含有判定")
            End Get
            Set(ByVal value As String)
                SetValue("含有判定", value)
            End Set
        End Property

        Public Property コメント() As String
            Get
                Return GetValue(Of String)("コメント")
            End Get
            Set(ByVal value As String)
                SetValue("コメント", value)
            End Set
        End Property

        ''' <summary>
        ''' Holds whatever status text the XML reader writes. The table gives it no meaning.
        ''' </summary>
        Public Property 取込XMLステータス() As String
            Get
                Return GetValue(Of String)("取込XMLステータス")
            End Get
            Set(ByVal value As String)
                SetValue("取込XMLステータス", value)
            End Set
        End Property

        Public Property 規制情報入力状況() As String
            Get
                Return GetValue(Of String)("規制情報入力状況")
            End Get
            Set(ByVal value As String)
                SetValue("規制情報入力状況", value)
            End Set
        End Property

        Public Property 規制情報確定日時() As String
            Get
                Return GetValue(Of String)("規制情報確定日時")
            End Get
            Set(ByVal value As String)
                SetValue("規制情報確定日時", value)
            End Set
        End Property

        Public Property 成分情報入力状況() As String
            Get
                Return GetValue(Of String)("成分情報入力状況")
            End Get
            Set(ByVal value As String)
                SetValue("成分情報入力状況", value)
            End Set
        End Property

        Public Property 成分情報確定日時() As String
            Get
                Return GetValue(Of String)("成分情報確定日時")
            End Get
            Set(ByVal value As String)
                SetValue("成分情報確定日時", value)
            End Set
        End Property

        Public Property 統合バージョン() As String
            Get
                Return GetValue(Of String)("統合バージョン")
            End Get
            Set(ByVal value As String)
                SetValue("統合バージョン", value)
            End Set
        End Property

        ''' <summary>
        ''' The file path as text. The table keeps no link between this value and the file itself.
        ''' </summary>
        Public Property XMLパス() As String
            Get
                Return GetValue(Of String)("XMLパス")
            End Get
            Set(ByVal value As String)
                SetValue("XMLパス", value)
            End Set
        End Property
    End Class

#End Region

#Region "C_ProductDataTable"

    ''' <summary>
    ''' One product of the main screen, mostly used as a detached row filled from or written to the
    ''' product XML. Its columns read a null as String.Empty: the screen fills it with CStr of grid
    ''' cells (Nothing for an empty cell) and a missing XML attribute is Nothing, and the XML writer
    ''' and the screen then read every column (発行日 and 改訂日 even when IsNull).
    ''' </summary>
    Public Class C_ProductDataTableDataTable
        Inherits TypedDataTable(Of C_ProductDataTableRow)

        ''' <summary>
        ''' Sixteen String columns with no defaults, so a new row is DBNull throughout. The
        ''' GetStringOrEmpty getters turn that into "", so any column can be read before it is set.
        ''' </summary>
        Public Sub New()
            MyBase.New("C_ProductDataTable")
            AddColumns(GetType(String), Nothing,
                       "製品名依頼者情報", "製品品番依頼者情報", "製品名", "製品品番", "メーカ名", "シリーズ品名",
                       "発行日", "改訂日", "改訂履歴", "管理対象物質の含有有無", "成分情報確定日時", "出力状況",
                       "取込XMLステータス", "統合バージョン", "XMLパス", "成分情報入力状況")
        End Sub

        ''' <summary>
        ''' A row from NewRow can be filled and read without ever being added to the table, which is
        ''' how this row is used as a single detached product.
        ''' </summary>
        Public Function NewC_ProductDataTableRow() As C_ProductDataTableRow
            Return CType(Me.NewRow(), C_ProductDataTableRow)
        End Function

        ''' <summary>
        ''' Clone and Copy of the main-screen product table return this class.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New C_ProductDataTableDataTable()
        End Function

        ''' <summary>
        ''' Makes every row a C_ProductDataTableRow, including a detached row from NewRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New C_ProductDataTableRow(builder)
        End Function
    End Class

    Public Class C_ProductDataTableRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>
        ''' Setting CStr of an empty grid cell passes Nothing, which is stored as DBNull and read
        ''' back as "".
        ''' </summary>
        Public Property 製品名依頼者情報() As String
            Get
                Return GetStringOrEmpty("製品名依頼者情報")
            End Get
            Set(ByVal value As String)
                SetValue("製品名依頼者情報", value)
            End Set
        End Property

        Public Property 製品品番依頼者情報() As String
            Get
                Return GetStringOrEmpty("製品品番依頼者情報")
            End Get
            Set(ByVal value As String)
                SetValue("製品品番依頼者情報", value)
            End Set
        End Property

        Public Property 製品名() As String
            Get
                Return GetStringOrEmpty("製品名")
            End Get
            Set(ByVal value As String)
                SetValue("製品名", value)
            End Set
        End Property

        Public Property 製品品番() As String
            Get
                Return GetStringOrEmpty("製品品番")
            End Get
            Set(ByVal value As String)
                SetValue("製品品番", value)
            End Set
        End Property

        Public Property メーカ名() As String
            Get
                Return GetStringOrEmpty("メーカ名")
            End Get
            Set(ByVal value As String)
                SetValue("メーカ名", value)
            End Set
        End Property

        Public Property シリーズ品名() As String
            Get
                Return GetStringOrEmpty("シリーズ品名")
            End Get
            Set(ByVal value As String)
                SetValue("シリーズ品名", value)
            End Set
        End Property

        ''' <summary>
        ''' DBNull and "" both read as "", so the getter cannot tell an unset date from an empty
        ''' one. Is発行日Null does.
        ''' </summary>
        Public Property 発行日() As String
            Get
                Return GetStringOrEmpty("発行日")
            End Get
            Set(ByVal value As String)
                SetValue("発行日", value)
            End Set
        End Property

        ''' <summary>
        ''' Same rule as 発行日: the getter never throws, and Is改訂日Null shows whether the column is
        ''' DBNull.
        ''' </summary>
        Public Property 改訂日() As String
            Get
                Return GetStringOrEmpty("改訂日")
            End Get
            Set(ByVal value As String)
                SetValue("改訂日", value)
            End Set
        End Property

        Public Property 改訂履歴() As String
            Get
                Return GetStringOrEmpty("改訂履歴")
            End Get
            Set(ByVal value As String)
                SetValue("改訂履歴", value)
            End Set
        End Property

        ''' <summary>
        ''' A String column. The table does not restrict it to particular values.
        ''' </summary>
        Public Property 管理対象物質の含有有無() As String
            Get
                Return GetStringOrEmpty("管理対象物質の含有有無")
            End Get
            Set(ByVal value As String)
                SetValue("管理対象物質の含有有無", value)
            End Set
        End Property

        Public Property 成分情報確定日時() As String
            Get
                Return GetStringOrEmpty("成分情報確定日時")
            End Get
            Set(ByVal value As String)
                SetValue("成分情報確定日時", value)
            End Set
        End Property

        Public Property 出力状況() As String
            Get
                Return GetStringOrEmpty("出力状況")
            End Get
            Set(ByVal value As String)
                SetValue("出力状況", value)
            End Set
        End Property

        Public Property 取込XMLステータス() As String
            Get
                Return GetStringOrEmpty("取込XMLステータス")
            End Get
            Set(ByVal value As String)
                SetValue("取込XMLステータス", value)
            End Set
        End Property

        Public Property 統合バージョン() As String
            Get
                Return GetStringOrEmpty("統合バージョン")
            End Get
            Set(ByVal value As String)
                SetValue("統合バージョン", value)
            End Set
        End Property

        Public Property XMLパス() As String
            Get
                Return GetStringOrEmpty("XMLパス")
            End Get
            Set(ByVal value As String)
                SetValue("XMLパス", value)
            End Set
        End Property

        Public Property 成分情報入力状況() As String
            Get
                Return GetStringOrEmpty("成分情報入力状況")
            End Get
            Set(ByVal value As String)
                SetValue("成分情報入力状況", value)
            End Set
        End Property

        ''' <summary>
        ''' Worked case: on a row from NewRow with 発行日 never set, this returns True while the
        ''' property reads "". After 発行日 is set to "", it returns False.
        ''' </summary>
        Public Function Is発行日Null() As Boolean
            Return IsColumnNull("発行日")
        End Function

        ''' <summary>
        ''' True while 改訂日 is DBNull, as on every new row until the column is assigned a non-Nothing
        ''' value.
        ''' </summary>
        Public Function Is改訂日Null() As Boolean
            Return IsColumnNull("改訂日")
        End Function
    End Class

#End Region

#Region "MaterialDataTable"

    ''' <summary>
    ''' Substance master rows, filled by Merge from M_SUBSTANCE; the SQL aliases are the column
    ''' names. LANGUAGEFLAG holds the name in the current language for the picker grid.
    ''' </summary>
    Public Class MaterialDataTableDataTable
        Inherits TypedDataTable(Of MaterialDataTableRow)

        ''' <summary>
        ''' Sixteen String columns with no defaults. Merge matches incoming columns by name, so each
        ''' alias must equal one of these strings. An alias that equals none of them is added as a
        ''' new column under Merge's default schema handling instead of filling one here.
        ''' </summary>
        Public Sub New()
            MyBase.New("MaterialDataTable")
            AddColumns(GetType(String), Nothing,
                       "物質コード種別", "CAS番号", "EC_NO", "物質名英", "物質名日", "物質名中", "LANGUAGEFLAG",
                       "規制種別_01", "規制種別_02", "規制種別_03", "規制種別_04", "規制種別_05", "規制種別_06",
                       "規制種別_07", "規制種別_08", "規制種別_09")
        End Sub

        ''' <summary>
        ''' Clone and Copy of the master table return this class through this method.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New MaterialDataTableDataTable()
        End Function

        ''' <summary>
        ''' Rows that Merge brings in are created through this method, so they are
        ''' MaterialDataTableRow too.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New MaterialDataTableRow(builder)
        End Function
    End Class

    ''' <summary>
    ''' Only CAS番号, 物質名英 and the nine 規制種別 columns have properties. 物質コード種別, EC_NO, 物質名日, 物質名中 and
    ''' LANGUAGEFLAG are read by name.
    ''' </summary>
    Public Class MaterialDataTableRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>
        ''' GetValue throws on DBNull, so a NULL from the query makes this getter throw
        ''' StrongTypingException.
        ''' </summary>
        Public Property CAS番号() As String
            Get
                Return GetValue(Of String)("CAS番号")
            End Get
            Set(ByVal value As String)
                SetValue("CAS番号", value)
            End Set
        End Property

        Public Property 物質名英() As String
            Get
                Return GetValue(Of String)("物質名英")
            End Get
            Set(ByVal value As String)
                SetValue("物質名英", value)
            End Set
        End Property

        ''' <summary>
        ''' 規制種別_01 through 規制種別_09 follow the same rule: a NULL from the database throws on read.
        ''' </summary>
        Public Property 規制種別_01() As String
            Get
                Return GetValue(Of String)("規制種別_01")
            End Get
            Set(ByVal value As String)
                SetValue("規制種別_01", value)
            End Set
        End Property

        Public Property 規制種別_02() As String
            Get
                Return GetValue(Of String)("規制種別_02")
            End Get
            Set(ByVal value As String)
                SetValue("規制種別_02", value)
            End Set
        End Property

        Public Property 規制種別_03() As String
            Get
                Return GetValue(Of String)("規制種別_03")
            End Get
            Set(ByVal value As String)
                SetValue("規制種別_03", value)
            End Set
        End Property

        Public Property 規制種別_04() As String
            Get
                Return GetValue(Of String)("規制種別_04")
            End Get
            Set(ByVal value As String)
                SetValue("規制種別_04", value)
            End Set
        End Property

        Public Property 規制種別_05() As String
            Get
                Return GetValue(Of String)("規制種別_05")
            End Get
            Set(ByVal value As String)
                SetValue("規制種別_05", value)
            End Set
        End Property

        Public Property 規制種別_06() As String
            Get
                Return GetValue(Of String)("規制種別_06")
            End Get
            Set(ByVal value As String)
                SetValue("規制種別_06", value)
            End Set
        End Property

        Public Property 規制種別_07() As String
            Get
                Return GetValue(Of String)("規制種別_07")
            End Get
            Set(ByVal value As String)
                SetValue("規制種別_07", value)
            End Set
        End Property

        Public Property 規制種別_08() As String
            Get
                Return GetValue(Of String)("規制種別_08")
            End Get
            Set(ByVal value As String)
                SetValue("規制種別_08", value)
            End Set
        End Property

        Public Property 規制種別_09() As String
            Get
                Return GetValue(Of String)("規制種別_09")
            End Get
            Set(ByVal value As String)
                SetValue("規制種別_09", value)
            End Set
        End Property
    End Class

#End Region

#Region "SubstanceDataTable"

    ''' <summary>
    ''' Substance lines of a JGPSSI use part. 使用用途単位行 is filtered as a quoted literal, which
    ''' DataTable.Select converts to the column's Integer type.
    ''' </summary>
    Public Class SubstanceDataTableDataTable
        Inherits TypedDataTable(Of SubstanceDataTableRow)

        ''' <summary>
        ''' Four String columns and one Integer column, none with a default. Every getter throws on
        ''' a column left unset.
        ''' </summary>
        Public Sub New()
            MyBase.New("SubstanceDataTable")
            AddColumns(GetType(String), Nothing, "CASNo", "化合物含有量", "使用用途", "使用部位")
            ' Worked case: a filter of 使用用途単位行 = '2' converts the literal '2' to the Integer 2 and
            ' matches rows holding 2. A literal that cannot convert to Integer makes Select throw.
            AddColumns(GetType(Integer), Nothing, "使用用途単位行")
        End Sub

        ''' <summary>
        ''' The new row is DBNull in all five columns until its values are set.
        ''' </summary>
        Public Function NewSubstanceDataTableRow() As SubstanceDataTableRow
            Return CType(Me.NewRow(), SubstanceDataTableRow)
        End Function

        ''' <summary>
        ''' Clone and Copy of the substance lines return this class.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New SubstanceDataTableDataTable()
        End Function

        ''' <summary>
        ''' Makes every row a SubstanceDataTableRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New SubstanceDataTableRow(builder)
        End Function
    End Class

    Public Class SubstanceDataTableRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>
        ''' GetValue throws on DBNull. A line whose CASNo was never set cannot be read through this
        ''' property.
        ''' </summary>
        Public Property CASNo() As String
            Get
                Return GetValue(Of String)("CASNo")
            End Get
            Set(ByVal value As String)
                SetValue("CASNo", value)
            End Set
        End Property

        ''' <summary>
        ''' The content is kept as text.
        ''' </summary>
        Public Property 化合物含有量() As String
            Get
                Return GetValue(Of String)("化合物含有量")
            End Get
            Set(ByVal value As String)
                SetValue("化合物含有量", value)
            End Set
        End Property

        Public Property 使用用途() As String
            Get
                Return GetValue(Of String)("使用用途")
            End Get
            Set(ByVal value As String)
                SetValue("使用用途", value)
            End Set
        End Property

        Public Property 使用部位() As String
            Get
                Return GetValue(Of String)("使用部位")
            End Get
            Set(ByVal value As String)
                SetValue("使用部位", value)
            End Set
        End Property

        ''' <summary>
        ''' The Integer value used by the quoted-literal filter. It throws if never set.
        ''' </summary>
        Public Property 使用用途単位行() As Integer
            Get
                Return GetValue(Of Integer)("使用用途単位行")
            End Get
            Set(ByVal value As Integer)
                SetValue("使用用途単位行", value)
            End Set
        End Property
    End Class

#End Region

#Region "UsePartDataTable"

    ''' <summary>Use-part lines of a JGPSSI file.</summary>
    Public Class UsePartDataTableDataTable
        Inherits TypedDataTable(Of UsePartDataTableRow)

        Public Sub New()
            MyBase.New("UsePartDataTable")
            ' Six String columns with no defaults. Every getter throws on a column left unset.
            AddColumns(GetType(String), Nothing, "使用用途分類コード", "使用用途", "使用部位", "最大均質材料含有率", "含有量", "物質群分類No")
        End Sub

        ''' <summary>
        ''' Returns a detached row, DBNull in all six columns.
        ''' </summary>
        Public Function NewUsePartDataTableRow() As UsePartDataTableRow
            Return CType(Me.NewRow(), UsePartDataTableRow)
        End Function

        ''' <summary>
        ''' Clone and Copy of the use-part lines return this class.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New UsePartDataTableDataTable()
        End Function

        ''' <summary>
        ''' Makes every row a UsePartDataTableRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New UsePartDataTableRow(builder)
        End Function
    End Class

    Public Class UsePartDataTableRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property 使用用途分類コード() As String
            Get
                Return GetValue(Of String)("使用用途分類コード")
            End Get
            Set(ByVal value As String)
                SetValue("使用用途分類コード", value)
            End Set
        End Property

        Public Property 使用用途() As String
            Get
                Return GetValue(Of String)("使用用途")
            End Get
            Set(ByVal value As String)
                SetValue("使用用途", value)
            End Set
        End Property

        Public Property 使用部位() As String
            Get
                Return GetValue(Of String)("使用部位")
            End Get
            Set(ByVal value As String)
                SetValue("使用部位", value)
            End Set
        End Property

        ''' <summary>
        ''' 最大均質材料含有率 and 含有量 are stored as text. The table does no numeric check on either.
        ''' </summary>
        Public Property 最大均質材料含有率() As String
            Get
                Return GetValue(Of String)("最大均質材料含有率")
            End Get
            Set(ByVal value As String)
                SetValue("最大均質材料含有率", value)
            End Set
        End Property

        Public Property 含有量() As String
            Get
                Return GetValue(Of String)("含有量")
            End Get
            Set(ByVal value As String)
                SetValue("含有量", value)
            End Set
        End Property

        ''' <summary>
        ''' Kept as a String, while SubstanceDataTable's 使用用途単位行 is an Integer. Code comparing the
        ''' two must convert one side.
        ''' </summary>
        Public Property 物質群分類No() As String
            Get
                Return GetValue(Of String)("物質群分類No")
            End Get
            Set(ByVal value As String)
                SetValue("物質群分類No", value)
            End Set
        End Property
    End Class

#End Region

#Region "C_IngredientInfoDTB"

    ''' <summary>
    ''' Ingredient table of the Excel output (range B50). The Excel output writes every column by
    ''' position, so the order is that of the ingredient screen: name, CAS, content, comment,
    ''' optional report, LR01-LR07, IC01, IC02.
    ''' </summary>
    Public Class C_IngredientInfoDTBDataTable
        Inherits TypedDataTable(Of C_IngredientInfoDTBRow)

        Public Sub New()
            MyBase.New("C_IngredientInfoDTB")
            ' Fourteen String columns with no defaults: 物質名 0, CAS番号 1, 最大含有率 2, コメント 3, 任意報告 4,
            ' LR01-LR07 5-11, IC01 12, IC02 13. Inserting or moving a column shifts every later
            ' value in the sheet.
            AddColumns(GetType(String), Nothing,
                       "物質名", "CAS番号", "最大含有率", "コメント", "任意報告",
                       "LR01", "LR02", "LR03", "LR04", "LR05", "LR06", "LR07", "IC01", "IC02")
        End Sub

        ''' <summary>
        ''' Clone and Copy of the Excel ingredient table return this class.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New C_IngredientInfoDTBDataTable()
        End Function

        ''' <summary>
        ''' There is no NewRow helper, so rows usually come from Rows.Add with values. Those rows
        ''' are still built through this method.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New C_IngredientInfoDTBRow(builder)
        End Function
    End Class

    ''' <summary>
    ''' Every getter uses GetValue and throws on DBNull. This includes columns Rows.Add left
    ''' unfilled because fewer values were passed than there are columns.
    ''' </summary>
    Public Class C_IngredientInfoDTBRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property 物質名() As String
            Get
                Return GetValue(Of String)("物質名")
            End Get
            Set(ByVal value As String)
                SetValue("物質名", value)
            End Set
        End Property

        Public Property CAS番号() As String
            Get
                Return GetValue(Of String)("CAS番号")
            End Get
            Set(ByVal value As String)
                SetValue("CAS番号", value)
            End Set
        End Property

        Public Property 最大含有率() As String
            Get
                Return GetValue(Of String)("最大含有率")
            End Get
            Set(ByVal value As String)
                SetValue("最大含有率", value)
            End Set
        End Property

        Public Property コメント() As String
            Get
                Return GetValue(Of String)("コメント")
            End Get
            Set(ByVal value As String)
                SetValue("コメント", value)
            End Set
        End Property

        ''' <summary>
        ''' A String here, while the ingredient grid's 任意報告物質該当 is a Boolean. Code filling this
        ''' column supplies text.
        ''' </summary>
        Public Property 任意報告() As String
            Get
                Return GetValue(Of String)("任意報告")
            End Get
            Set(ByVal value As String)
                SetValue("任意報告", value)
            End Set
        End Property

        Public Property LR01() As String
            Get
                Return GetValue(Of String)("LR01")
            End Get
            Set(ByVal value As String)
                SetValue("LR01", value)
            End Set
        End Property

        Public Property LR02() As String
            Get
                Return GetValue(Of String)("LR02")
            End Get
            Set(ByVal value As String)
                SetValue("LR02", value)
            End Set
        End Property

        Public Property LR03() As String
            Get
                Return GetValue(Of String)("LR03")
            End Get
            Set(ByVal value As String)
                SetValue("LR03", value)
            End Set
        End Property

        Public Property LR04() As String
            Get
                Return GetValue(Of String)("LR04")
            End Get
            Set(ByVal value As String)
                SetValue("LR04", value)
            End Set
        End Property

        Public Property LR05() As String
            Get
                Return GetValue(Of String)("LR05")
            End Get
            Set(ByVal value As String)
                SetValue("LR05", value)
            End Set
        End Property

        Public Property LR06() As String
            Get
                Return GetValue(Of String)("LR06")
            End Get
            Set(ByVal value As String)
                SetValue("LR06", value)
            End Set
        End Property

        Public Property LR07() As String
            Get
                Return GetValue(Of String)("LR07")
            End Get
            Set(ByVal value As String)
                SetValue("LR07", value)
            End Set
        End Property

        Public Property IC01() As String
            Get
                Return GetValue(Of String)("IC01")
            End Get
            Set(ByVal value As String)
                SetValue("IC01", value)
            End Set
        End Property

        Public Property IC02() As String
            Get
                Return GetValue(Of String)("IC02")
            End Get
            Set(ByVal value As String)
                SetValue("IC02", value)
            End Set
        End Property
    End Class

#End Region

#Region "One-column tables of the Excel output"

    ''' <summary>
    ''' Product block of one Excel sheet (G11): one value per row, in sheet order.
    ''' </summary>
    Public Class C_ProductDTBDataTable
        Inherits TypedDataTable(Of C_ProductDTBRow)

        ''' <summary>
        ''' One String column "値" at ordinal 0, with no sort key, so the block's order is only the
        ''' order rows were added. For example, the third Rows.Add supplies the third value of the
        ''' block.
        ''' </summary>
        Public Sub New()
            MyBase.New("C_ProductDTB")
            AddColumns(GetType(String), Nothing, "値")
        End Sub

        ''' <summary>
        ''' Returns a detached row whose 値 is DBNull until set.
        ''' </summary>
        Public Function NewC_ProductDTBRow() As C_ProductDTBRow
            Return CType(Me.NewRow(), C_ProductDTBRow)
        End Function

        ''' <summary>
        ''' Clone and Copy return the typed class with its single 値 column.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New C_ProductDTBDataTable()
        End Function

        ''' <summary>
        ''' Makes every row a C_ProductDTBRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New C_ProductDTBRow(builder)
        End Function
    End Class

    ''' <summary>
    ''' The row has no typed property, so 値 is read as row(0) or row("値").
    ''' </summary>
    Public Class C_ProductDTBRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    ''' <summary>
    ''' Publisher and authorizer block (G19): one value per row, in sheet order.
    ''' </summary>
    Public Class C_PublishAuthorizerDTBDataTable
        Inherits TypedDataTable(Of C_PublishAuthorizerDTBRow)

        ''' <summary>
        ''' The same single-column layout as C_ProductDTB. Rows.Add with one value fills 値.
        ''' </summary>
        Public Sub New()
            MyBase.New("C_PublishAuthorizerDTB")
            AddColumns(GetType(String), Nothing, "値")
        End Sub

        ''' <summary>
        ''' Clone and Copy of the block return this class.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New C_PublishAuthorizerDTBDataTable()
        End Function

        ''' <summary>
        ''' Makes every row a C_PublishAuthorizerDTBRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New C_PublishAuthorizerDTBRow(builder)
        End Function
    End Class

    Public Class C_PublishAuthorizerDTBRow
        Inherits TypedDataRow

        ''' <summary>
        ''' The row has no typed property, so 値 is read and written through the DataRow indexer.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    ''' <summary>
    ''' Regulation version block (G54): one value per row, in sheet order.
    ''' </summary>
    Public Class C_KanriTaioDTBDataTable
        Inherits TypedDataTable(Of C_KanriTaioDTBRow)

        ''' <summary>
        ''' The same layout: one 値 column, with rows kept in insertion order.
        ''' </summary>
        Public Sub New()
            MyBase.New("C_KanriTaioDTB")
            AddColumns(GetType(String), Nothing, "値")
        End Sub

        ''' <summary>
        ''' Returns a detached row whose 値 is DBNull until set.
        ''' </summary>
        Public Function NewC_KanriTaioDTBRow() As C_KanriTaioDTBRow
            Return CType(Me.NewRow(), C_KanriTaioDTBRow)
        End Function

        ''' <summary>
        ''' Clone and Copy of the version block return this class.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New C_KanriTaioDTBDataTable()
        End Function

        ''' <summary>
        ''' Makes every row a C_KanriTaioDTBRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New C_KanriTaioDTBRow(builder)
        End Function
    End Class

    Public Class C_KanriTaioDTBRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    ''' <summary>
    ''' Basic information block (G3): one value per row, in sheet order.
    ''' </summary>
    Public Class C_BasicInfoDTBDataTable
        Inherits TypedDataTable(Of C_BasicInfoDTBRow)

        ''' <summary>
        ''' One 値 column, filled one row per value of the basic information block.
        ''' </summary>
        Public Sub New()
            MyBase.New("C_BasicInfoDTB")
            AddColumns(GetType(String), Nothing, "値")
        End Sub

        ''' <summary>
        ''' Clone and Copy of the block return this class.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New C_BasicInfoDTBDataTable()
        End Function

        ''' <summary>
        ''' Makes every row a C_BasicInfoDTBRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New C_BasicInfoDTBRow(builder)
        End Function
    End Class

    Public Class C_BasicInfoDTBRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    ''' <summary>
    ''' Declaration block (G43): a single value.
    ''' </summary>
    Public Class C_SubstanceDataTable
        Inherits TypedDataTable(Of C_SubstanceRow)

        ''' <summary>
        ''' The TableName is "C_Substance", not the class name. Lookups must use that string.
        ''' </summary>
        Public Sub New()
            MyBase.New("C_Substance")
            AddColumns(GetType(String), Nothing, "値")
        End Sub

        ''' <summary>
        ''' Returns a detached row for the declaration value, DBNull until set.
        ''' </summary>
        Public Function NewC_SubstanceRow() As C_SubstanceRow
            Return CType(Me.NewRow(), C_SubstanceRow)
        End Function

        ''' <summary>
        ''' Clone and Copy of the declaration table return this class.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New C_SubstanceDataTable()
        End Function

        ''' <summary>
        ''' Makes every row a C_SubstanceRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New C_SubstanceRow(builder)
        End Function
    End Class

    Public Class C_SubstanceRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

#End Region

#Region "C_ProductInfoDTB"

    ''' <summary>
    ''' Selected products of the main screen, filled by position: 0 product name, 1 product no.,
    ''' 2 maker, 3 series, 4 XML path, 5 row number, 6 managed-substance display text,
    ''' 7 requester product name, 8 requester product no.
    ''' </summary>
    Public Class C_ProductInfoDTBDataTable
        Inherits TypedDataTable(Of C_ProductInfoDTBRow)

        ''' <summary>
        ''' Nine String columns with no defaults, in the positional order given above. Rows.Add with
        ''' nine values fills ordinals 0-8 in turn; passing fewer leaves the remaining columns
        ''' DBNull.
        ''' </summary>
        Public Sub New()
            MyBase.New("C_ProductInfoDTB")
            ' 行番号 is a String column, so a row number passed as an Integer is converted to text
            ' when stored.
            AddColumns(GetType(String), Nothing,
                       "製品名", "製品品番", "メーカ名", "シリーズ品名", "XMLパス", "行番号", "管理対象物質",
                       "製品名依頼者情報", "製品品番依頼者情報")
        End Sub

        ''' <summary>
        ''' Clone and Copy of the selected products return this class.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New C_ProductInfoDTBDataTable()
        End Function

        ''' <summary>
        ''' Makes every row a C_ProductInfoDTBRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New C_ProductInfoDTBRow(builder)
        End Function
    End Class

    ''' <summary>
    ''' The row has no typed properties. Its values are read by position or by column name through
    ''' the DataRow indexer.
    ''' </summary>
    Public Class C_ProductInfoDTBRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

#End Region

End Class
