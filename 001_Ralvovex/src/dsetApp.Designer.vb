Option Strict Off
Option Explicit On

''' <summary>
''' The program's typed DataSet, in the shape Visual Studio generates, trimmed to what the code
''' uses: archive files (tbPSTs), address statistics (tbAddresses) and day statistics (tbDays),
''' each keyed on its first column so that Rows.Find works.
''' </summary>
<Global.System.Serializable(),
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),
 Global.System.ComponentModel.ToolboxItem(True)>
Partial Public Class dsetApp
    Inherits Global.System.Data.DataSet

    Private ReadOnly tabletbPSTs As New tbPSTsDataTable()
    Private ReadOnly tabletbAddresses As New tbAddressesDataTable()
    Private ReadOnly tabletbDays As New tbDaysDataTable()

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsetApp"
        MyBase.Tables.Add(Me.tabletbPSTs)
        MyBase.Tables.Add(Me.tabletbAddresses)
        MyBase.Tables.Add(Me.tabletbDays)
    End Sub

    Public ReadOnly Property tbPSTs() As tbPSTsDataTable
        Get
            Return Me.tabletbPSTs
        End Get
    End Property

    Public ReadOnly Property tbAddresses() As tbAddressesDataTable
        Get
            Return Me.tabletbAddresses
        End Get
    End Property

    Public ReadOnly Property tbDays() As tbDaysDataTable
        Get
            Return Me.tabletbDays
        End Get
    End Property

    ''' <summary>Adds the columns, the first being the primary key; counters start at 0.</summary>
    Private Shared Sub InitColumns(ByVal table As Global.System.Data.DataTable, ByVal ParamArray columns() As Object)
        For intAt As Integer = 0 To columns.Length - 1 Step 2
            Dim col As New Global.System.Data.DataColumn(CStr(columns(intAt)), CType(columns(intAt + 1), Global.System.Type))
            If col.DataType Is GetType(Long) OrElse col.DataType Is GetType(Integer) Then col.DefaultValue = 0
            table.Columns.Add(col)
        Next
        table.PrimaryKey = New Global.System.Data.DataColumn() {table.Columns(0)}
    End Sub

    Partial Public Class tbPSTsDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbPSTsRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "tbPSTs"
            InitColumns(Me, "strName", GetType(String), "strFile", GetType(String), "strFolder", GetType(String), "strEntryID", GetType(String), "lngHits", GetType(Long), "lngItems", GetType(Long), "strSize", GetType(String))
        End Sub

        Public Function NewtbPSTsRow() As tbPSTsRow
            Return CType(Me.NewRow, tbPSTsRow)
        End Function

        Public Sub AddtbPSTsRow(ByVal row As tbPSTsRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tbPSTsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tbPSTsRow)
        End Function
    End Class

    Partial Public Class tbAddressesDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbAddressesRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "tbAddresses"
            InitColumns(Me, "strAddress", GetType(String), "intCountTotal", GetType(Integer), "intCountSearchHits", GetType(Integer), "intCountSender", GetType(Integer), "intCountRecip", GetType(Integer))
        End Sub

        Public Function NewtbAddressesRow() As tbAddressesRow
            Return CType(Me.NewRow, tbAddressesRow)
        End Function

        Public Sub AddtbAddressesRow(ByVal row As tbAddressesRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tbAddressesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tbAddressesRow)
        End Function
    End Class

    Partial Public Class tbDaysDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbDaysRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "tbDays"
            InitColumns(Me, "dtDay", GetType(Date), "intCountTotal", GetType(Integer), "intCountSearchHits", GetType(Integer))
        End Sub

        Public Function NewtbDaysRow() As tbDaysRow
            Return CType(Me.NewRow, tbDaysRow)
        End Function

        Public Sub AddtbDaysRow(ByVal row As tbDaysRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tbDaysRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tbDaysRow)
        End Function
    End Class

    Partial Public Class tbPSTsRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property strName() As String
            Get
                Return CType(Me("strName"), String)
            End Get
            Set(ByVal value As String)
                Me("strName") = value
            End Set
        End Property

        Public Property strFile() As String
            Get
                Return CType(Me("strFile"), String)
            End Get
            Set(ByVal value As String)
                Me("strFile") = value
            End Set
        End Property

        Public Property strFolder() As String
            Get
                Return CType(Me("strFolder"), String)
            End Get
            Set(ByVal value As String)
                Me("strFolder") = value
            End Set
        End Property

        Public Property strEntryID() As String
            Get
                Return CType(Me("strEntryID"), String)
            End Get
            Set(ByVal value As String)
                Me("strEntryID") = value
            End Set
        End Property

        Public Property lngHits() As Long
            Get
                Return CType(Me("lngHits"), Long)
            End Get
            Set(ByVal value As Long)
                Me("lngHits") = value
            End Set
        End Property

        Public Property lngItems() As Long
            Get
                Return CType(Me("lngItems"), Long)
            End Get
            Set(ByVal value As Long)
                Me("lngItems") = value
            End Set
        End Property

        Public Property strSize() As String
            Get
                Return CType(Me("strSize"), String)
            End Get
            Set(ByVal value As String)
                Me("strSize") = value
            End Set
        End Property
    End Class

    Partial Public Class tbAddressesRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property strAddress() As String
            Get
                Return CType(Me("strAddress"), String)
            End Get
            Set(ByVal value As String)
                Me("strAddress") = value
            End Set
        End Property

        Public Property intCountTotal() As Integer
            Get
                Return CType(Me("intCountTotal"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("intCountTotal") = value
            End Set
        End Property

        Public Property intCountSearchHits() As Integer
            Get
                Return CType(Me("intCountSearchHits"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("intCountSearchHits") = value
            End Set
        End Property

        Public Property intCountSender() As Integer
            Get
                Return CType(Me("intCountSender"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("intCountSender") = value
            End Set
        End Property

        Public Property intCountRecip() As Integer
            Get
                Return CType(Me("intCountRecip"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("intCountRecip") = value
            End Set
        End Property
    End Class

    Partial Public Class tbDaysRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property dtDay() As Date
            Get
                Return CType(Me("dtDay"), Date)
            End Get
            Set(ByVal value As Date)
                Me("dtDay") = value
            End Set
        End Property

        Public Property intCountTotal() As Integer
            Get
                Return CType(Me("intCountTotal"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("intCountTotal") = value
            End Set
        End Property

        Public Property intCountSearchHits() As Integer
            Get
                Return CType(Me("intCountSearchHits"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("intCountSearchHits") = value
            End Set
        End Property
    End Class

End Class
