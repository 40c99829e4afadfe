'Drives frmBeds as the program starts it, against the SQL Server stand-in serving src/Cottages.sql.
Public Class frmBedsTests

    'Runs an action while a timer reads and closes every other window that comes up (message
    'boxes, error dialogs); returns each as its title, a line feed, and its message.
    Private Function DialogsDuring(ByVal action As Action) As List(Of String)
        Dim lstDialogs As New List(Of String)
        ' This is a Windows Forms timer, so it ticks only while messages are pumped. A modal
        ' dialog runs its own message loop, so the tick fires there, closes the dialog and lets
        ' the action return.
        Dim tmrDialogs As New Timer()
        tmrDialogs.Interval = 100
        AddHandler tmrDialogs.Tick, Sub()
                                        ' The open forms are copied first because closing one
                                        ' changes Application.OpenForms while it is being
                                        ' enumerated.
                                        For Each frmOpen As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                            If Not TypeOf frmOpen Is Ch4_Unbound.frmBeds Then
                                                ' Forms that have no private msgbox_text field add
                                                ' an empty message after the line feed.
                                                Dim fldText = frmOpen.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                                lstDialogs.Add(frmOpen.Text & vbLf & If(fldText Is Nothing, "", fldText.GetValue(frmOpen)))
                                                frmOpen.Close()
                                            End If
                                        Next
                                    End Sub
        tmrDialogs.Start()
        action()
        ' This gives messages already queued, such as a tick that is due, one more chance to run
        ' before the timer stops.
        Application.DoEvents()
        tmrDialogs.Stop()
        Return lstDialogs
    End Function

    <Fact()> _
    Public Sub LoadListsEveryRoomWithNoneChosenAndNoMessage()
        Dim frm As New Ch4_Unbound.frmBeds()
        ' Show runs the form's Load, so any dialog raised while loading is caught here.
        Dim lstDialogs As List(Of String) = DialogsDuring(AddressOf frm.Show)

        Assert.Empty(lstDialogs)
        Assert.Equal(New String() {"Willow", "Bluebell", "Heather", "Primrose", "Rowan"}, _
                     frm.cboRoom.Items.Cast(Of Object)().Select(Function(objItem) frm.cboRoom.GetItemText(objItem)).ToArray())
        Assert.Equal(-1, frm.cboRoom.SelectedIndex)
        frm.Close()
    End Sub

    <Fact()> _
    Public Sub ChoosingARoomShowsItsBedAndEveryRoomWithIt()
        Dim frm As New Ch4_Unbound.frmBeds()
        frm.Show()
        ' The form is already shown, so only the dialogs raised by the selection change are
        ' collected.
        Dim lstDialogs As List(Of String) = DialogsDuring(Sub() frm.cboRoom.SelectedValue = "Heather")

        Assert.Equal("Q", frm.lblBedCode.Text)
        Assert.Equal("Queen", frm.lblBedType.Text)
        ' The dialog's message lists every room that shares Heather's bed code, each name preceded
        ' by a space.
        Assert.Equal(New String() {"All Rooms With Queen Size Bed" & vbLf & " Bluebell Heather Primrose"}, lstDialogs)
        frm.Close()
    End Sub

    <Fact()> _
    Public Sub ExitClosesTheForm()
        Dim frm As New Ch4_Unbound.frmBeds()
        frm.Show()
        frm.btnExit.PerformClick()

        ' Closing a form opened with Show disposes it, so IsDisposed confirms that the Exit click
        ' closed the form.
        Assert.True(frm.IsDisposed)
    End Sub

End Class
