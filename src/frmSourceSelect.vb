Public Class frmSourceSelect

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Me.Close()
    End Sub

    Private Sub butActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butActivate.Click
        ActivateRoute()
        ' The form closes whether or not any command was sent.
        Me.Close()
    End Sub

    Private Sub frmSourceSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim newListItem As ListViewItem
            ' Clear list first
            SourceListView.Items.Clear()

            ' Add No Source Option
            SourceListView.Items.Add("0")
            SourceListView.Items(SourceListView.Items.Count - 1).SubItems.Add("(None)")
            SourceListView.Items(SourceListView.Items.Count - 1).SubItems.Add("(None)")

            ' Loop all ports from the config form and add to this list
            For Each newListItem In frmConfig.portListView.Items
                SourceListView.Items.Add(newListItem.Text)
                ' Config rows need at least three columns. An error stops the copy, and the rows
                ' added so far stay.
                SourceListView.Items(SourceListView.Items.Count - 1).SubItems.Add(newListItem.SubItems(1))
                SourceListView.Items(SourceListView.Items.Count - 1).SubItems.Add(newListItem.SubItems(2))
            Next
            ' all done (phew)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SourceListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SourceListView.DoubleClick
        ActivateRoute()
        Me.Close()
    End Sub

    Private Sub ActivateRoute()
        Try
            Dim newListItem As ListViewItem
            Dim newSrcItem As ListViewItem
            Dim destID As Long
            Dim sourceID As Long
            Dim firstItem As Boolean
            Dim sourceList As String = Nothing
            If SourceListView.SelectedItems.Count > 0 Then
                ' Loop all selected sources, build the list (this was an after thought, but it works)
                firstItem = False
                ' Selected IDs are joined with underscores in list order. Rows 0 and 5 give "0_5",
                ' sent as "ActivateRoute 12 0_5" plus CRLF when the destination ID is 12.
                For Each newSrcItem In SourceListView.SelectedItems
                    ' Text that is not a number throws here, and the catch below then shows the
                    ' error and sends nothing at all.
                    sourceID = CLng(newSrcItem.Text)

                    If Not firstItem Then
                        sourceList = CStr(sourceID)
                        firstItem = True
                    Else
                        sourceList = sourceList & "_" & sourceID
                    End If
                Next

                If frmConfig.RouteListView.SelectedItems.Count > 0 Then
                    ' Loop all selected destinations and activate for a specified source ID's
                    For Each newListItem In frmConfig.RouteListView.SelectedItems
                        ' Column 3 of each selected destination row supplies the first ID in the
                        ' command. Rows where it is zero or less are skipped and get no command.
                        destID = CLng(newListItem.SubItems(3).Text)
                        If destID > 0 Then _
                            frmConfig.SendControlData("ActivateRoute " & destID & " " & sourceList & vbCrLf)

                    Next
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
