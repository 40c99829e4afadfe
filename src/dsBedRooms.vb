'Typed DataSet filled by daRooms and daBeds: the Beds and Rooms tables of the Cottages
'database, joined by the relation BedsRooms on BedCode.
Public Class dsBedRooms
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        Me.Tables.Add(New BedsDataTable)
        ' The Rooms table is dsRooms' own RoomsDataTable, so this DataSet and dsRooms share one
        ' Rooms schema keyed on Room.
        Me.Tables.Add(New dsRooms.RoomsDataTable)
        ' Beds is the parent and Rooms the child; adding the relation also puts a unique
        ' constraint on Beds.BedCode and a foreign key on Rooms.BedCode. While constraints are
        ' enforced, a room whose non-null BedCode has no Beds row is refused, so Beds must be
        ' filled before Rooms.
        Me.Relations.Add("BedsRooms", Me.Beds.Columns("BedCode"), Me.Rooms.Columns("BedCode"))
    End Sub

    Public ReadOnly Property Beds() As BedsDataTable
        Get
            Return CType(Me.Tables("Beds"), BedsDataTable)
        End Get
    End Property

    Public ReadOnly Property Rooms() As dsRooms.RoomsDataTable
        Get
            Return CType(Me.Tables("Rooms"), dsRooms.RoomsDataTable)
        End Get
    End Property

    Public Class BedsDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("Beds")
            Me.Columns.Add("BedType", GetType(String))
            Me.Columns.Add("BedCode", GetType(String))
            Me.Columns.Add("WeekendRate", GetType(Decimal))
            Me.Columns.Add("WeekdayRate", GetType(Decimal))
            ' Rows.Find needs a primary key, and FindByBedCode depends on this line.
            Me.PrimaryKey = New DataColumn() {Me.Columns("BedCode")}
        End Sub

        Public Function FindByBedCode(ByVal BedCode As String) As DataRow
            ' Returns Nothing when no bed has this code.
            Return Me.Rows.Find(BedCode)
        End Function
    End Class

End Class
