' Sorts and reorders the results grid when a column header is clicked, and also handles a results
' context-menu action and program exit. A left click on a sortable header picks a data index for
' that column and calls ColumnOrder, ColumnOrderBearing or ColumnOrderText with it, adding
' ReverseColumnOrder for descending order. It then has Form1.FillColumnsWithData repaint the rows
' and restores the user's selections. Several fields carry state between clicks: LastClicked holds
' the header last sorted, one ascending flag per column decides the next direction, and
' LastSortIndex keeps the data index and direction of the latest sort. A right click only records
' the column and opens a context menu.
Imports System.ComponentModel

Partial Public Class formResultsGrid
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each click on the same header alternates its direction. Example: the first click on column 5
    ''' sorts ascending and sets its flag; a second click finds LastClicked = 5 with the flag True,
    ''' so it sorts descending. A third click finds the flag False and sorts ascending again.
    ''' Clicking a different header always starts that column ascending, because LastClicked no
    ''' longer matches.
    ''' </summary>
    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick

        ' Sorting needs the left button and ResultsAreOutResultsGrid set to True. `And` evaluates
        ' both sides, which is harmless here because neither has side effects.
        If e.Button = MouseButtons.Left And ResultsAreOutResultsGrid = True Then

            ' Headers 6, 13 and 14 never sort. In the default header texts set below, 6 is Runway
            ' Details and 13 is Parking.
            Dim NotSortableOne As Boolean = If(e.ColumnIndex = 6 Or e.ColumnIndex = 13 Or e.ColumnIndex = 14, True, False)
            Dim NotSortableInt As Integer
            ' The Distance from Target column (1) can't be sorted when StartHere is True or
            ' SpecifiedDistanceBoolean is False.
            If e.ColumnIndex = 1 And (StartHere = True Or SpecifiedDistanceBoolean = False) Then
                NotSortableInt = 1
            Else
                NotSortableInt = 0
            End If
            ' The empty Then branch makes an unsortable click do nothing at all. The glyph, the
            ' ordering and LastClicked all stay as they were.
            If (NotSortableOne Or NotSortableInt = 1) Then
            Else


                ' Clears the arrow on the previously sorted header first, so that after the new
                ' arrow is set only one header shows a direction.
                DataGridView1.Columns(LastClicked).HeaderCell.SortGlyphDirection = SortOrder.None

                ' Each branch maps a grid column to a different data index for the ordering
                ' routine. For example, grid column 0 sorts on index 16 and grid column 1 on index
                ' 8. LastSortIndex(0) records that index, and LastSortIndex(1) records 1 for
                ' descending or 0 for ascending.
                If e.ColumnIndex = 0 Then  'now 0 = "No" column
                    If LastClicked = 0 AndAlso ColumnOrderAscending_No = True Then
                        ColumnOrderAscending_No = False
                        DataGridView1.Columns(0).HeaderCell.SortGlyphDirection = SortOrder.Descending
                        ' Descending order is built in two steps: the ascending order first, then
                        ' ReverseColumnOrder. The reverse call must come after the ordering call.
                        ColumnOrder(16)
                        ReverseColumnOrder()
                        LastSortIndex(0) = 16
                        LastSortIndex(1) = 1
                    Else
                        'we're sorting normally
                        ColumnOrderAscending_No = True
                        DataGridView1.Columns(0).HeaderCell.SortGlyphDirection = SortOrder.Ascending
                        ColumnOrder(16)
                        LastSortIndex(0) = 16
                        LastSortIndex(1) = 0
                    End If
                    ' Set in both branches, so the next click on this header counts as a repeat
                    ' and flips the direction.
                    LastClicked = 0
                ElseIf e.ColumnIndex = 1 Then 'this is the Distance column - ascending is always from smallest to largest
                    ' Column 1 keeps its own flag, ColumnOrderAscending_DistanceTarget, separate
                    ' from the start-distance flag used by column 3.
                    If LastClicked = 1 AndAlso ColumnOrderAscending_DistanceTarget = True Then
                        ColumnOrderAscending_DistanceTarget = False
                        DataGridView1.Columns(1).HeaderCell.SortGlyphDirection = SortOrder.Descending
                        ColumnOrder(8)
                        ReverseColumnOrder()
                        LastSortIndex(0) = 8
                        LastSortIndex(1) = 1
                    Else
                        ColumnOrderAscending_DistanceTarget = True
                        DataGridView1.Columns(1).HeaderCell.SortGlyphDirection = SortOrder.Ascending
                        'we're sorting normally
                        ColumnOrder(8)
                        LastSortIndex(0) = 8
                        LastSortIndex(1) = 0
                    End If
                    LastClicked = 1
                ElseIf e.ColumnIndex = 3 Then 'this is the Distance column - ascending is always from smallest to largest
                    ' Distance from Start sorts on data index 9.
                    If LastClicked = 3 AndAlso ColumnOrderAscending_DistanceStart = True Then
                        ColumnOrderAscending_DistanceStart = False
                        DataGridView1.Columns(3).HeaderCell.SortGlyphDirection = SortOrder.Descending
                        ColumnOrder(9)
                        ReverseColumnOrder()
                        LastSortIndex(0) = 9
                        LastSortIndex(1) = 1
                    Else
                        ColumnOrderAscending_DistanceStart = True
                        DataGridView1.Columns(3).HeaderCell.SortGlyphDirection = SortOrder.Ascending
                        'we're sorting normally
                        ColumnOrder(9)
                        LastSortIndex(0) = 9
                        LastSortIndex(1) = 0
                    End If
                    LastClicked = 3

                ElseIf e.ColumnIndex = 4 Then 'this is the bearing column
                    ' Bearing columns call ColumnOrderBearing right after ColumnOrder with the
                    ' same index. Only when both have run is ReverseColumnOrder applied for
                    ' descending.
                    If LastClicked = 4 AndAlso ColumnOrderAscending_Bearing = True Then
                        ColumnOrderAscending_Bearing = False
                        DataGridView1.Columns(4).HeaderCell.SortGlyphDirection = SortOrder.Descending
                        ColumnOrder(10)
                        ColumnOrderBearing(10)
                        ReverseColumnOrder()
                        LastSortIndex(0) = 10
                        LastSortIndex(1) = 1
                    Else
                        ColumnOrderAscending_Bearing = True
                        DataGridView1.Columns(4).HeaderCell.SortGlyphDirection = SortOrder.Ascending
                        'we're sorting normally
                        ColumnOrder(10)
                        ColumnOrderBearing(10)
                        LastSortIndex(0) = 10
                        LastSortIndex(1) = 0
                    End If
                    LastClicked = 4

                ElseIf e.ColumnIndex = 5 Then 'this is the elevation column - ascending is always from smallest to largest
                    ' Elevation is the one column whose grid column and data index are both 5.
                    If LastClicked = 5 AndAlso ColumnOrderAscending_Elevation = True Then
                        ColumnOrderAscending_Elevation = False
                        DataGridView1.Columns(5).HeaderCell.SortGlyphDirection = SortOrder.Descending
                        ColumnOrder(5)
                        ReverseColumnOrder()
                        LastSortIndex(0) = 5
                        LastSortIndex(1) = 1
                    Else
                        ColumnOrderAscending_Elevation = True
                        DataGridView1.Columns(5).HeaderCell.SortGlyphDirection = SortOrder.Ascending
                        'we're sorting normally
                        ColumnOrder(5)
                        LastSortIndex(0) = 5
                        LastSortIndex(1) = 0
                    End If
                    LastClicked = 5
                ElseIf e.ColumnIndex = 12 Then 'this is the FlyingTime column - ascending is always from smallest to largest
                    ' Estimated Time Enroute also sorts on data index 9, the same index as column
                    ' 3. Sorting either column therefore gives the same row order, and both store
                    ' 9 in LastSortIndex(0).
                    If LastClicked = 12 AndAlso ColumnOrderAscending_FlyingTime = True Then
                        ColumnOrderAscending_FlyingTime = False
                        DataGridView1.Columns(12).HeaderCell.SortGlyphDirection = SortOrder.Descending
                        ColumnOrder(9)
                        ReverseColumnOrder()
                        LastSortIndex(0) = 9
                        LastSortIndex(1) = 1
                    Else
                        ColumnOrderAscending_FlyingTime = True
                        DataGridView1.Columns(12).HeaderCell.SortGlyphDirection = SortOrder.Ascending
                        'we're sorting normally
                        ColumnOrder(9)
                        LastSortIndex(0) = 9
                        LastSortIndex(1) = 0
                    End If
                    LastClicked = 12
                ElseIf e.ColumnIndex = 11 Then 'this is the Mag bearing column
                    ' Mag Heading follows the bearing pattern, using data index 14 for both
                    ' ColumnOrder and ColumnOrderBearing.
                    If LastClicked = 11 AndAlso ColumnOrderAscending_MagHeading = True Then
                        ColumnOrderAscending_MagHeading = False
                        DataGridView1.Columns(11).HeaderCell.SortGlyphDirection = SortOrder.Descending
                        ColumnOrder(14)
                        ColumnOrderBearing(14)
                        ReverseColumnOrder()
                        LastSortIndex(0) = 14
                        LastSortIndex(1) = 1
                    Else
                        ColumnOrderAscending_MagHeading = True
                        DataGridView1.Columns(11).HeaderCell.SortGlyphDirection = SortOrder.Ascending
                        'we're sorting normally
                        ColumnOrder(14)
                        ColumnOrderBearing(14)
                        LastSortIndex(0) = 14
                        LastSortIndex(1) = 0
                    End If
                    LastClicked = 11
                ElseIf e.ColumnIndex = 2 Then 'this is the AirportID column - ascending is A to Z
                    ' Text columns go through ColumnOrderText, which takes its own set of indices:
                    ' 0 for Airport ID, 4 for Name, 3 for City, 2 for State, 1 for Country and 13
                    ' for Description. LastSortIndex(0) stores that text index as it is, so the
                    ' value alone does not say whether a numeric or text sort was used.
                    If LastClicked = 2 AndAlso ColumnOrderAscending_AirportID = True Then
                        ColumnOrderAscending_AirportID = False
                        DataGridView1.Columns(2).HeaderCell.SortGlyphDirection = SortOrder.Descending
                        ColumnOrderText(0)
                        ReverseColumnOrder()
                        LastSortIndex(0) = 0
                        LastSortIndex(1) = 1
                    Else
                        ColumnOrderAscending_AirportID = True
                        DataGridView1.Columns(2).HeaderCell.SortGlyphDirection = SortOrder.Ascending
                        'we're sorting normally
                        ColumnOrderText(0)
                        LastSortIndex(0) = 0
                        LastSortIndex(1) = 0
                    End If
                    LastClicked = 2
                ElseIf e.ColumnIndex = 7 Then 'this is the AirportName column - ascending is A to Z
                    If LastClicked = 7 AndAlso ColumnOrderAscending_AirportName = True Then
                        ColumnOrderAscending_AirportName = False
                        DataGridView1.Columns(7).HeaderCell.SortGlyphDirection = SortOrder.Descending
                        ColumnOrderText(4)
                        ReverseColumnOrder()
                        LastSortIndex(0) = 4
                        LastSortIndex(1) = 1
                    Else
                        ColumnOrderAscending_AirportName = True
                        DataGridView1.Columns(7).HeaderCell.SortGlyphDirection = SortOrder.Ascending
                        'we're sorting normally
                        ColumnOrderText(4)
                        LastSortIndex(0) = 4
                        LastSortIndex(1) = 0
                    End If
                    LastClicked = 7
                ElseIf e.ColumnIndex = 8 Then 'this is the City column - ascending is A to Z.       
                    ' City follows the same toggle-and-reverse pattern as the other text columns.
                    If LastClicked = 8 AndAlso ColumnOrderAscending_City = True Then
                        ColumnOrderAscending_City = False
                        DataGridView1.Columns(8).HeaderCell.SortGlyphDirection = SortOrder.Descending
                        ColumnOrderText(3)
                        ReverseColumnOrder()
                        LastSortIndex(0) = 3
                        LastSortIndex(1) = 1
                    Else
                        ColumnOrderAscending_City = True
                        DataGridView1.Columns(8).HeaderCell.SortGlyphDirection = SortOrder.Ascending
                        'we're sorting normally
                        ColumnOrderText(3)
                        LastSortIndex(0) = 3
                        LastSortIndex(1) = 0
                    End If
                    LastClicked = 8
                ElseIf e.ColumnIndex = 9 Then 'this is the State/Province column - ascending is A to Z
                    If LastClicked = 9 AndAlso ColumnOrderAscending_StateProvince = True Then
                        ColumnOrderAscending_StateProvince = False
                        DataGridView1.Columns(9).HeaderCell.SortGlyphDirection = SortOrder.Descending
                        ColumnOrderText(2)
                        ReverseColumnOrder()
                        LastSortIndex(0) = 2
                        LastSortIndex(1) = 1
                    Else
                        ColumnOrderAscending_StateProvince = True
                        DataGridView1.Columns(9).HeaderCell.SortGlyphDirection = SortOrder.Ascending
                        'we're sorting normally
                        ColumnOrderText(2)
                        LastSortIndex(0) = 2
                        LastSortIndex(1) = 0
                    End If
                    LastClicked = 9
                ElseIf e.ColumnIndex = 10 Then 'this is the Country column - ascending is A to Z
                    If LastClicked = 10 AndAlso ColumnOrderAscending_Country = True Then
                        ColumnOrderAscending_Country = False
                        DataGridView1.Columns(10).HeaderCell.SortGlyphDirection = SortOrder.Descending
                        ColumnOrderText(1)
                        ReverseColumnOrder()
                        LastSortIndex(0) = 1
                        LastSortIndex(1) = 1
                    Else
                        ColumnOrderAscending_Country = True
                        DataGridView1.Columns(10).HeaderCell.SortGlyphDirection = SortOrder.Ascending
                        'we're sorting normally
                        ColumnOrderText(1)
                        LastSortIndex(0) = 1
                        LastSortIndex(1) = 0
                    End If
                    LastClicked = 10
                ElseIf e.ColumnIndex = 15 Then 'this is the Description column - ascending is A to Z
                    ' Description is header 15, the highest index this handler sorts.
                    If LastClicked = 15 AndAlso ColumnOrderAscending_Description = True Then
                        ColumnOrderAscending_Description = False
                        DataGridView1.Columns(15).HeaderCell.SortGlyphDirection = SortOrder.Descending
                        ColumnOrderText(13)
                        ReverseColumnOrder()
                        LastSortIndex(0) = 13
                        LastSortIndex(1) = 1
                    Else
                        ColumnOrderAscending_Description = True
                        DataGridView1.Columns(15).HeaderCell.SortGlyphDirection = SortOrder.Ascending
                        'we're sorting normally
                        ColumnOrderText(13)
                        LastSortIndex(0) = 13
                        LastSortIndex(1) = 0
                    End If
                    LastClicked = 15
                Else
                    ' Reached only for header indexes above 15, since 6, 13 and 14 are filtered
                    ' out earlier. It leaves before the refill, so the grid rows keep their
                    ' current order.
                    Exit Sub
                End If
                ' After reordering, Form1.FillColumnsWithData rewrites the grid from the sorted
                ' data. Selections are reinstated only after the refill, because the refill
                ' rewrites the rows they point to. The context menus and row heights are then set
                ' up again for the new rows.
                Call Form1.FillColumnsWithData()
                Call ReinstateSelections()
                ' Sets the flag back to True after the refill, so the next header click can still
                ' sort.
                ResultsAreOutResultsGrid = True
                Call ContextMenus()
                RowHeight()
            End If
        End If

        ' A right click is handled separately from the sort and does not depend on
        ' ResultsAreOutResultsGrid. It stores the header index in ColumnClicked for the menu's
        ' handlers and opens ContextMenuStrip2 at the cursor's screen position.
        If e.Button = MouseButtons.Right Then
            ColumnClicked = e.ColumnIndex
            ContextMenuStrip2.Show(MousePosition)
        End If
    End Sub


    ''' <summary>
    ''' Puts the results on the clipboard-copy routines in both plain and HTML form. It then takes
    ''' field 0 of ResultsSortedFull for the first selected grid row, stores it in Alternate, and
    ''' calls Form1.Go with 3.
    ''' </summary>
    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        Call ResultsCopyString()
        Call ResultsCopyStringHTML()

        ' GetFirstRow scans rows in display order and returns the index of the first selected one.
        ' That index is then used directly as the row index into ResultsSortedFull.
        Dim i As Short = DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected)
        Alternate = ResultsSortedFull(i, 0)
        Form1.Go(3)
    End Sub

    ''' <summary>
    ''' Restores the default header texts for columns 0 through 13, leaving columns 14 and 15 as
    ''' they are, then calls Update to repaint the grid.
    ''' </summary>
    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        DataGridView1.Columns(0).HeaderText = "No"
        ' Header 1 is the column whose sorting depends on StartHere and SpecifiedDistanceBoolean
        ' in the header click handler.
        DataGridView1.Columns(1).HeaderText = "Distance from Target"
        DataGridView1.Columns(2).HeaderText = "Airport ID"
        DataGridView1.Columns(3).HeaderText = "Distance from Start"
        DataGridView1.Columns(4).HeaderText = "True Heading from Start"
        DataGridView1.Columns(5).HeaderText = "Elevation"
        DataGridView1.Columns(6).HeaderText = "Runway Details"
        DataGridView1.Columns(7).HeaderText = "Airport Name"
        DataGridView1.Columns(8).HeaderText = "City"
        DataGridView1.Columns(9).HeaderText = "State or Province"
        DataGridView1.Columns(10).HeaderText = "Country"
        DataGridView1.Columns(11).HeaderText = "Mag Heading from Start"
        DataGridView1.Columns(12).HeaderText = "Estimated Time Enroute"
        DataGridView1.Columns(13).HeaderText = "Parking"
        DataGridView1.Update()

    End Sub

    Private Sub ContextMenuStrip2_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening

    End Sub

    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Closes this form and then Form1. The End statement then stops the whole program at once,
    ''' even if a form's closing event cancelled its close.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
        Form1.Close()
        End
    End Sub

End Class
