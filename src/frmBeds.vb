Option Explicit On 

Public Class frmBeds

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmBeds_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Purpose: This procedure handles the initial data loading for this form.

        'NOTE! Fill methods can generate exceptions. This happens when invalid information has been entered into the dataset
        'that violates a constraint in the underlying table. You should probably put exception handling on your data
        'processing code.

        'Fill the dataset with data
        daRooms.Fill(DsRooms1)
        'Make sure nothing is selected in the cboRooms control
        cboRoom.SelectedIndex = -1

        'Disable constraint enforcement since we will deal with parent/child relationship
        DsBedRooms1.EnforceConstraints = False

        'Fill data set
        daRooms.Fill(DsBedRooms1)
        ' Rooms is filled before Beds. With constraints off, room rows can load before their
        ' parent bed rows exist.
        daBeds.Fill(DsBedRooms1)

        ' Set only after both datasets are filled. Binding the combo box and resetting
        ' SelectedIndex raise SelectedIndexChanged earlier, while DsBedRooms1 is still empty.
        mblnIsInitialized = True

    End Sub

    Private mblnIsInitialized As Boolean = False

    Private Sub cboRoom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRoom.SelectedIndexChanged
        'Purpose:
        '   When a room is selected, display the associated information 
        '   from the Beds and Rooms tables in the datasets.
        '   Uses the datasets DsBedRooms1 which has Beds and Rooms tables. 

        'Local Variables
        Dim dr1 As System.Data.DataRow, dr2 As System.Data.DataRow, drItem As System.Data.DataRow
        ' Holds the Room column value, since ValueMember is Room.
        Dim strRoom As String
        Dim strBedCode, strBedType, strMessage As String

        If Not mblnIsInitialized Then
            Exit Sub
        End If

        'Locate the row in the Rooms table of the dataset that is currently selected in the combo box (needs strings)

        strRoom = cboRoom.SelectedValue
        'Get the datarow for the appropriate room
        dr2 = DsBedRooms1.Rooms.FindByRoom(strRoom)

        'Display the matching bedcode in a label
        lblBedCode.Text = dr2.Item("Bedcode")

        'Get the matching bed from the Beds table for the selected room
        'First, find the parent row (needs strings)
        dr1 = dr2.GetParentRow("BedsRooms")
        'Set new dataRow variable to parent row

        strBedType = dr1.Item("BedType")
        Me.lblBedType.Text = strBedType

        ' Display all rooms with this type of bed - iterate through children and concatenate room names

        'Get the bedcode for the current room
        strBedCode = dr2.Item("BedCode")
        'Find the BedCode in the Beds table
        dr2 = DsBedRooms1.Beds.FindByBedCode(strBedCode)

        ' The BedsRooms children of a Beds row are all rooms sharing its BedCode, including the
        ' selected room.
        For Each drItem In dr2.GetChildRows("BedsRooms")
            ' strMessage starts as Nothing, which joins as an empty string, so the text begins
            ' with a space: rooms A and B give " A B".
            strMessage = strMessage & " " & drItem.Item("Room")
        Next

        MessageBox.Show(strMessage, "All Rooms With " & strBedType & " Size Bed", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()

    End Sub

End Class
