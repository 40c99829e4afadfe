Partial Class frmBeds
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cboRoom As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents conBedRooms As System.Data.SqlClient.SqlConnection
    Friend WithEvents SqlSelectCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents daBeds As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents daRooms As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents DsRooms1 As Ch4_Unbound.dsRooms
    Friend WithEvents DsBedRooms1 As Ch4_Unbound.dsBedRooms
    Friend WithEvents lblBedCode As System.Windows.Forms.Label
    Friend WithEvents lblBedType As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim configurationAppSettings As System.Configuration.AppSettingsReader = New System.Configuration.AppSettingsReader()
        Me.cboRoom = New System.Windows.Forms.ComboBox()
        Me.DsRooms1 = New Ch4_Unbound.dsRooms()
        Me.lblBedCode = New System.Windows.Forms.Label()
        Me.lblBedType = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.conBedRooms = New System.Data.SqlClient.SqlConnection()
        Me.SqlSelectCommand2 = New System.Data.SqlClient.SqlCommand()
        Me.SqlInsertCommand2 = New System.Data.SqlClient.SqlCommand()
        Me.SqlUpdateCommand2 = New System.Data.SqlClient.SqlCommand()
        Me.SqlDeleteCommand2 = New System.Data.SqlClient.SqlCommand()
        Me.daBeds = New System.Data.SqlClient.SqlDataAdapter()
        Me.SqlSelectCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.SqlInsertCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.SqlUpdateCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.SqlDeleteCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.daRooms = New System.Data.SqlClient.SqlDataAdapter()
        Me.DsBedRooms1 = New Ch4_Unbound.dsBedRooms()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        CType(Me.DsRooms1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsBedRooms1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboRoom
        '
        Me.cboRoom.DataSource = Me.DsRooms1.Rooms
        Me.cboRoom.DisplayMember = "Room"
        Me.cboRoom.Location = New System.Drawing.Point(80, 16)
        Me.cboRoom.Name = "cboRoom"
        Me.cboRoom.Size = New System.Drawing.Size(96, 21)
        Me.cboRoom.TabIndex = 0
        Me.cboRoom.ValueMember = "Room"
        '
        'DsRooms1
        '
        Me.DsRooms1.DataSetName = "dsRooms"
        Me.DsRooms1.Locale = New System.Globalization.CultureInfo("en-US")
        '
        'lblBedCode
        '
        Me.lblBedCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBedCode.Location = New System.Drawing.Point(80, 48)
        Me.lblBedCode.Name = "lblBedCode"
        Me.lblBedCode.Size = New System.Drawing.Size(40, 24)
        Me.lblBedCode.TabIndex = 1
        Me.lblBedCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBedType
        '
        Me.lblBedType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBedType.Location = New System.Drawing.Point(184, 48)
        Me.lblBedType.Name = "lblBedType"
        Me.lblBedType.Size = New System.Drawing.Size(104, 24)
        Me.lblBedType.TabIndex = 2
        Me.lblBedType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 23)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Bed code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(128, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Bed type:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'conBedRooms
        '
        Me.conBedRooms.ConnectionString = CType(configurationAppSettings.GetValue("conBedRooms.ConnectionString", GetType(System.String)), String)
        '
        'SqlSelectCommand2
        '
        Me.SqlSelectCommand2.CommandText = "SELECT BedType, BedCode, WeekendRate, WeekdayRate FROM Beds"
        Me.SqlSelectCommand2.Connection = Me.conBedRooms
        '
        'SqlInsertCommand2
        '
        Me.SqlInsertCommand2.CommandText = "INSERT INTO Beds(BedType, BedCode, WeekendRate, WeekdayRate) VALUES (@BedType, @B" & _
        "edCode, @WeekendRate, @WeekdayRate); SELECT BedType, BedCode, WeekendRate, Weekda" & _
        "yRate FROM Beds WHERE (BedType = @BedType)"
        Me.SqlInsertCommand2.Connection = Me.conBedRooms
        Me.SqlInsertCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@BedType", System.Data.SqlDbType.NVarChar, 10, "BedType"))
        Me.SqlInsertCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@BedCode", System.Data.SqlDbType.NVarChar, 50, "BedCode"))
        Me.SqlInsertCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WeekendRate", System.Data.SqlDbType.Money, 8, "WeekendRate"))
        Me.SqlInsertCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WeekdayRate", System.Data.SqlDbType.Money, 8, "WeekdayRate"))
        '
        'SqlUpdateCommand2
        '
        Me.SqlUpdateCommand2.CommandText = "UPDATE Beds SET BedType = @BedType, BedCode = @BedCode, WeekendRate = @WeekendRat" & _
        "e, WeekdayRate = @WeekdayRate WHERE (BedType = @Original_BedType) AND (BedCode =" & _
        " @Original_BedCode OR @Original_BedCode IS NULL AND BedCode IS NULL) AND (Weekda" & _
        "yRate = @Original_WeekdayRate OR @Original_WeekdayRate IS NULL AND WeekdayRate I" & _
        "S NULL) AND (WeekendRate = @Original_WeekendRate OR @Original_WeekendRate IS NUL" & _
        "L AND WeekendRate IS NULL); SELECT BedType, BedCode, WeekendRate, WeekdayRate FR" & _
        "OM Beds WHERE (BedType = @BedType)"
        Me.SqlUpdateCommand2.Connection = Me.conBedRooms
        Me.SqlUpdateCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@BedType", System.Data.SqlDbType.NVarChar, 10, "BedType"))
        Me.SqlUpdateCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@BedCode", System.Data.SqlDbType.NVarChar, 50, "BedCode"))
        Me.SqlUpdateCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WeekendRate", System.Data.SqlDbType.Money, 8, "WeekendRate"))
        Me.SqlUpdateCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WeekdayRate", System.Data.SqlDbType.Money, 8, "WeekdayRate"))
        Me.SqlUpdateCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_BedType", System.Data.SqlDbType.NVarChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "BedType", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_BedCode", System.Data.SqlDbType.NVarChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "BedCode", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_WeekdayRate", System.Data.SqlDbType.Money, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "WeekdayRate", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_WeekendRate", System.Data.SqlDbType.Money, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "WeekendRate", System.Data.DataRowVersion.Original, Nothing))
        '
        'SqlDeleteCommand2
        '
        Me.SqlDeleteCommand2.CommandText = "DELETE FROM Beds WHERE (BedType = @Original_BedType) AND (BedCode = @Original_Bed" & _
        "Code OR @Original_BedCode IS NULL AND BedCode IS NULL) AND (WeekdayRate = @Origi" & _
        "nal_WeekdayRate OR @Original_WeekdayRate IS NULL AND WeekdayRate IS NULL) AND (W" & _
        "eekendRate = @Original_WeekendRate OR @Original_WeekendRate IS NULL AND WeekendR" & _
        "ate IS NULL)"
        Me.SqlDeleteCommand2.Connection = Me.conBedRooms
        Me.SqlDeleteCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_BedType", System.Data.SqlDbType.NVarChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "BedType", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_BedCode", System.Data.SqlDbType.NVarChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "BedCode", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_WeekdayRate", System.Data.SqlDbType.Money, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "WeekdayRate", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_WeekendRate", System.Data.SqlDbType.Money, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "WeekendRate", System.Data.DataRowVersion.Original, Nothing))
        '
        'daBeds
        '
        Me.daBeds.DeleteCommand = Me.SqlDeleteCommand2
        Me.daBeds.InsertCommand = Me.SqlInsertCommand2
        Me.daBeds.SelectCommand = Me.SqlSelectCommand2
        Me.daBeds.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Beds", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("BedType", "BedType"), New System.Data.Common.DataColumnMapping("BedCode", "BedCode"), New System.Data.Common.DataColumnMapping("WeekendRate", "WeekendRate"), New System.Data.Common.DataColumnMapping("WeekdayRate", "WeekdayRate")})})
        Me.daBeds.UpdateCommand = Me.SqlUpdateCommand2
        '
        'SqlSelectCommand1
        '
        Me.SqlSelectCommand1.CommandText = "SELECT Room, BedCode, Jacuzzi, [Private Access], Fireplace FROM Rooms"
        Me.SqlSelectCommand1.Connection = Me.conBedRooms
        '
        'SqlInsertCommand1
        '
        Me.SqlInsertCommand1.CommandText = "INSERT INTO Rooms(Room, BedCode, Jacuzzi, [Private Access], Fireplace) VALUES (@" & _
        "Room, @BedCode, @Jacuzzi, @Param1, @Fireplace); SELECT Room, BedCode, Jacuzzi, [" & _
        "Private Access], Fireplace FROM Rooms WHERE (Room = @Room)"
        Me.SqlInsertCommand1.Connection = Me.conBedRooms
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Room", System.Data.SqlDbType.NVarChar, 10, "Room"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@BedCode", System.Data.SqlDbType.NVarChar, 50, "BedCode"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Jacuzzi", System.Data.SqlDbType.Bit, 1, "Jacuzzi"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Param1", System.Data.SqlDbType.Bit, 1, "Private Access"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Fireplace", System.Data.SqlDbType.Bit, 1, "Fireplace"))
        '
        'SqlUpdateCommand1
        '
        Me.SqlUpdateCommand1.CommandText = "UPDATE Rooms SET Room = @Room, BedCode = @BedCode, Jacuzzi = @Jacuzzi, [Private Ac" & _
        "cess] = @Param2, Fireplace = @Fireplace WHERE (Room = @Original_Room) AND (BedCo" & _
        "de = @Original_BedCode OR @Original_BedCode IS NULL AND BedCode IS NULL) AND (Fi" & _
        "replace = @Original_Fireplace) AND (Jacuzzi = @Original_Jacuzzi) AND ([Private A" & _
        "ccess] = @Original_Private_Access); SELECT Room, BedCode, Jacuzzi, [Private Acces" & _
        "s], Fireplace FROM Rooms WHERE (Room = @Room)"
        Me.SqlUpdateCommand1.Connection = Me.conBedRooms
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Room", System.Data.SqlDbType.NVarChar, 10, "Room"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@BedCode", System.Data.SqlDbType.NVarChar, 50, "BedCode"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Jacuzzi", System.Data.SqlDbType.Bit, 1, "Jacuzzi"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Param2", System.Data.SqlDbType.Bit, 1, "Private Access"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Fireplace", System.Data.SqlDbType.Bit, 1, "Fireplace"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Room", System.Data.SqlDbType.NVarChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Room", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_BedCode", System.Data.SqlDbType.NVarChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "BedCode", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Fireplace", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fireplace", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Jacuzzi", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Jacuzzi", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Private_Access", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Private Access", System.Data.DataRowVersion.Original, Nothing))
        '
        'SqlDeleteCommand1
        '
        Me.SqlDeleteCommand1.CommandText = "DELETE FROM Rooms WHERE (Room = @Original_Room) AND (BedCode = @Original_BedCode " & _
        "OR @Original_BedCode IS NULL AND BedCode IS NULL) AND (Fireplace = @Original_Fir" & _
        "eplace) AND (Jacuzzi = @Original_Jacuzzi) AND ([Private Access] = @Original_Priv" & _
        "ate_Access)"
        Me.SqlDeleteCommand1.Connection = Me.conBedRooms
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Room", System.Data.SqlDbType.NVarChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Room", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_BedCode", System.Data.SqlDbType.NVarChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "BedCode", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Fireplace", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fireplace", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Jacuzzi", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Jacuzzi", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Private_Access", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Private Access", System.Data.DataRowVersion.Original, Nothing))
        '
        'daRooms
        '
        Me.daRooms.DeleteCommand = Me.SqlDeleteCommand1
        Me.daRooms.InsertCommand = Me.SqlInsertCommand1
        Me.daRooms.SelectCommand = Me.SqlSelectCommand1
        Me.daRooms.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Rooms", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Room", "Room"), New System.Data.Common.DataColumnMapping("BedCode", "BedCode"), New System.Data.Common.DataColumnMapping("Jacuzzi", "Jacuzzi"), New System.Data.Common.DataColumnMapping("Private Access", "Private Access"), New System.Data.Common.DataColumnMapping("Fireplace", "Fireplace")})})
        Me.daRooms.UpdateCommand = Me.SqlUpdateCommand1
        '
        'DsBedRooms1
        '
        Me.DsBedRooms1.DataSetName = "dsBedRooms"
        Me.DsBedRooms1.Locale = New System.Globalization.CultureInfo("en-US")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 23)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Room:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(16, 96)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(96, 23)
        Me.btnExit.TabIndex = 6
        Me.btnExit.Text = "E&xit"
        '
        'frmBeds
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(304, 178)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblBedType)
        Me.Controls.Add(Me.lblBedCode)
        Me.Controls.Add(Me.cboRoom)
        Me.Name = "frmBeds"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Beds for Rooms"
        CType(Me.DsRooms1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsBedRooms1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
