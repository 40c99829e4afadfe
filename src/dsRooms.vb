'Typed DataSet filled by daRooms: the Rooms table of the Cottages database.
Public Class dsRooms
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        Me.Tables.Add(New RoomsDataTable)
    End Sub

    Public ReadOnly Property Rooms() As RoomsDataTable
        Get
            Return CType(Me.Tables("Rooms"), RoomsDataTable)
        End Get
    End Property

    Public Class RoomsDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("Rooms")
            Me.Columns.Add("Room", GetType(String))
            Me.Columns.Add("BedCode", GetType(String))
            Me.Columns.Add("Jacuzzi", GetType(Boolean))
            Me.Columns.Add("Private Access", GetType(Boolean))
            Me.Columns.Add("Fireplace", GetType(Boolean))
            ' With Room as the key, a second row with the same room name is refused, and
            ' FindByRoom has a key to search.
            Me.PrimaryKey = New DataColumn() {Me.Columns("Room")}
        End Sub

        Public Function FindByRoom(ByVal Room As String) As DataRow
            ' Returns Nothing when no room has that name.
            Return Me.Rows.Find(Room)
        End Function
    End Class

End Class
