''' <summary>
''' Typed data set behind the All Items grid: one table, Items, with a row per item of every
''' character's inventory and real-estate files.
''' </summary>
<System.ComponentModel.DesignerCategory("code")>
Partial Public Class DataSet1
    Inherits DataSet

    ''' <summary>
    ''' The table is created with the data set and added once in the constructor; Items returns this
    ''' same instance, so rows added through it belong to this data set.
    ''' </summary>
    Private ReadOnly tableItems As New ItemsDataTable

    Public Sub New()
        DataSetName = "DataSet1"
        Tables.Add(tableItems)
    End Sub

    Public ReadOnly Property Items As ItemsDataTable
        Get
            Return tableItems
        End Get
    End Property

    Public Class ItemsDataTable
        Inherits DataTable

        ''' <summary>
        ''' Columns are added in this order, so indexes 0 to 8 run from FileName to Server; Count is
        ''' a Short, so a stored value must lie between -32768 and 32767.
        ''' </summary>
        Public Sub New()
            MyBase.New("Items")
            Columns.Add("FileName", GetType(String))
            Columns.Add("Name", GetType(String))
            Columns.Add("Location", GetType(String))
            Columns.Add("Count", GetType(Short))
            Columns.Add("Slot", GetType(String))
            Columns.Add("REName", GetType(String))
            Columns.Add("REOwner", GetType(String))
            Columns.Add("ID", GetType(String))
            Columns.Add("Server", GetType(String))
        End Sub

        ''' <summary>
        ''' Rows.Count also counts rows marked deleted until AcceptChanges, and does not count rows
        ''' made by NewItemsRow that were never added.
        ''' </summary>
        Public ReadOnly Property Count As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' NewRow builds the row through NewRowFromBuilder below, so this cast succeeds; the row
        ''' joins the table only when Rows.Add is called.
        ''' </summary>
        Public Function NewItemsRow() As ItemsRow
            Return CType(NewRow(), ItemsRow)
        End Function

        ''' <summary>
        ''' Without this override, NewRow would return a plain DataRow and the cast in NewItemsRow
        ''' would fail.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
            Return New ItemsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(ItemsRow)
        End Function
    End Class

    Public Class ItemsRow
        Inherits DataRow

        Friend Sub New(builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public Property FileName As String
            Get
                ' Reading a column still holding DBNull throws here, because DBNull does not
                ' convert to String; each column needs a value before its property is read.
                Return Me("FileName")
            End Get
            Set(value As String)
                Me("FileName") = value
            End Set
        End Property

        Public Property Name As String
            Get
                Return Me("Name")
            End Get
            Set(value As String)
                Me("Name") = value
            End Set
        End Property

        Public Property Location As String
            Get
                Return Me("Location")
            End Get
            Set(value As String)
                Me("Location") = value
            End Set
        End Property

        Public Property Count As Short
            Get
                ' A DBNull Count throws on read in the same way as the string columns.
                Return Me("Count")
            End Get
            Set(value As Short)
                Me("Count") = value
            End Set
        End Property

        Public Property Slot As String
            Get
                Return Me("Slot")
            End Get
            Set(value As String)
                Me("Slot") = value
            End Set
        End Property

        Public Property REName As String
            Get
                Return Me("REName")
            End Get
            Set(value As String)
                Me("REName") = value
            End Set
        End Property

        Public Property REOwner As String
            Get
                Return Me("REOwner")
            End Get
            Set(value As String)
                Me("REOwner") = value
            End Set
        End Property

        Public Property ID As String
            Get
                Return Me("ID")
            End Get
            Set(value As String)
                Me("ID") = value
            End Set
        End Property

        Public Property Server As String
            Get
                Return Me("Server")
            End Get
            Set(value As String)
                Me("Server") = value
            End Set
        End Property
    End Class

End Class
