' Turns the route row selected in DataGridView1 into readable text. Route figures come from
' ResultsSortedFull, indexed by the same row number as the grid. Airport details come from
' DataArray rows found by matching the row's column-0 identifier against DataArray column 0.
' AirportInfo picks its layout from the shared AlternateAirportIndex: with -1 it describes the
' trip from StartAirportIndex to EndAirportIndex plus both airports. Otherwise it describes the
' trip from the alternate to the selected airport, and it stores that airport in EndAirportIndex.
' FlightString builds only the route header for indices and a row supplied by the caller.
Partial Public Class formResultsGrid
    Inherits System.Windows.Forms.Form

    Public Function AirportInfo()
        Dim SelectedRow As Short
        Dim SelectedIndex As Integer
        If AlternateAirportIndex = -1 Then
            ' GetFirstRow gives the first selected row's index, which must fit in a Short. That
            ' index is used directly as ResultsSortedFull's first index, so the grid rows must
            ' follow that array's order.
            SelectedRow = DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected)
            Dim ICAOtxt As String
            ICAOtxt = ResultsSortedFull(SelectedRow, 0)
            Dim DataIndex As Integer
            ' Linear search for the first DataArray row whose column 0 equals the row's
            ' identifier; if none matches, SelectedIndex keeps its default of 0.
            For DataIndex = 0 To DataArray.GetUpperBound(0)
                If DataArray(DataIndex, 0) = ICAOtxt Then
                    SelectedIndex = DataIndex
                    Exit For
                End If
            Next
            Dim StartCivilMilitary As String
            ' AndAlso keeps a start of -1 from being used as an index. In that case the label
            ' falls to "Military", but it is only printed inside the block guarded by
            ' StartAirportIndex <> -1 below.
            If StartAirportIndex <> -1 AndAlso DataArray(StartAirportIndex, 7) = True Then
                StartCivilMilitary = "Civil"
            Else
                StartCivilMilitary = "Military"
            End If
            Dim EndCivilMilitary As String
            ' This label is read from the searched row SelectedIndex, while the end airport's name
            ' and details below come from EndAirportIndex.
            If DataArray(SelectedIndex, 7) = True Then
                EndCivilMilitary = "Civil"
            Else
                EndCivilMilitary = "Military"
            End If
            Dim StartID As String
            If StartAirportIndex = -1 Then
                StartID = "Current Position"
            Else
                StartID = DataArray(StartAirportIndex, 0) & " (" & DataArray(StartAirportIndex, 4) & ")"
            End If
            Dim temp As String
            ' Columns 9, 10 and 14 hold distance, true heading and magnetic heading. CInt rounds
            ' halves to even, so a distance of 123.6 prints as 124 nm and 122.5 as 122.
            temp = "From " & StartID & " to " & DataArray(EndAirportIndex, 0) & " (" & DataArray(EndAirportIndex, 4) & ")" & vbCrLf & vbCrLf & "Distance = " & CInt(ResultsSortedFull(SelectedRow, 9)) & " nm" & vbCrLf & "True Heading = " & CInt(ResultsSortedFull(SelectedRow, 10)) & "°" & vbCrLf & "Mag Heading = " & CInt(ResultsSortedFull(SelectedRow, 14)) & "°" & vbCrLf
            ' The estimated time enroute line is left out when column 15 is Nothing.
            If ResultsSortedFull(SelectedRow, 15) <> Nothing Then
                temp = temp & "Estimated Time Enroute = " & ResultsSortedFull(SelectedRow, 15) & vbCrLf
            End If
            If StartAirportIndex <> -1 Then
                ' Airport block layout: the identifier with column 4 in parentheses, then altitude
                ' and magnetic variation as whole numbers, then the civil/military label. After
                ' that come columns 34 and 33, with each "#" turned into a line break so one field
                ' can span several lines.
                temp = temp & vbCrLf & vbCrLf & DataArray(StartAirportIndex, 0) & " (" & DataArray(StartAirportIndex, 4) & ")" & vbCrLf & vbCrLf & "Altitude: " & CInt(DataArray(StartAirportIndex, 5)) & " ft" & vbCrLf & "Magnetic Variation: " & CInt(DataArray(StartAirportIndex, 6)) & vbCrLf & "Civil/Military: " & StartCivilMilitary & vbCrLf & vbCrLf & Replace(DataArray(StartAirportIndex, 34), "#", vbCrLf) & vbCrLf & vbCrLf & Replace(DataArray(StartAirportIndex, 33), "#", vbCrLf) & vbCrLf & vbCrLf
                ' Column 36 follows the same "#" to line-break rule but is skipped when Nothing.
                If DataArray(StartAirportIndex, 36) <> Nothing Then
                    temp = temp + Replace(DataArray(StartAirportIndex, 36), "#", vbCrLf) & vbCrLf & vbCrLf
                End If
                ' Columns 3, 2 and 1 are appended in that descending order, one per line, each
                ' skipped when Nothing.
                If DataArray(StartAirportIndex, 3) <> Nothing Then
                    temp = temp & DataArray(StartAirportIndex, 3) & vbCrLf
                End If
                If DataArray(StartAirportIndex, 2) <> Nothing Then
                    temp = temp & DataArray(StartAirportIndex, 2) & vbCrLf
                End If
                If DataArray(StartAirportIndex, 1) <> Nothing Then
                    temp = temp & DataArray(StartAirportIndex, 1) & vbCrLf
                End If
            End If
            ' The end airport block repeats the start block's layout and always appears in this
            ' branch, after the start block when there is one.
            temp = temp & vbCrLf & vbCrLf & DataArray(EndAirportIndex, 0) & " (" & DataArray(EndAirportIndex, 4) & ")" & vbCrLf & vbCrLf & "Altitude: " & CInt(DataArray(EndAirportIndex, 5)) & " ft" & vbCrLf & "Magnetic Variation: " & CInt(DataArray(EndAirportIndex, 6)) & vbCrLf & "Civil/Military: " & EndCivilMilitary & vbCrLf & vbCrLf & Replace(DataArray(EndAirportIndex, 34), "#", vbCrLf) & vbCrLf & vbCrLf & Replace(DataArray(EndAirportIndex, 33), "#", vbCrLf) & vbCrLf & vbCrLf
            If DataArray(EndAirportIndex, 36) <> Nothing Then
                temp = temp + Replace(DataArray(EndAirportIndex, 36), "#", vbCrLf) & vbCrLf & vbCrLf
            End If
            If DataArray(EndAirportIndex, 3) <> Nothing Then
                temp = temp & DataArray(EndAirportIndex, 3) & vbCrLf
            End If
            If DataArray(EndAirportIndex, 2) <> Nothing Then
                temp = temp & DataArray(EndAirportIndex, 2) & vbCrLf
            End If
            If DataArray(EndAirportIndex, 1) <> Nothing Then
                temp = temp & DataArray(EndAirportIndex, 1) & vbCrLf
            End If
            Return temp
        Else
            SelectedRow = DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected)
            Dim ICAOtxt As String
            ICAOtxt = ResultsSortedFull(SelectedRow, 0)
            Dim DataIndex As Integer
            For DataIndex = 0 To DataArray.GetUpperBound(0)
                If DataArray(DataIndex, 0) = ICAOtxt Then
                    ' Unlike the first branch, the match is written into the shared
                    ' EndAirportIndex, so later readers of that field see the selected airport;
                    ' with no match it keeps its earlier value.
                    EndAirportIndex = DataIndex
                    Exit For
                End If
            Next
            Dim EndCivilMilitary As String
            If DataArray(EndAirportIndex, 7) = True Then
                EndCivilMilitary = "Civil"
            Else
                EndCivilMilitary = "Military"
            End If
            Dim temp As String
            ' The text opens with two blank lines and names the alternate as the origin. Only the
            ' selected airport's details follow, tagged "(Alternate)", with no block for the
            ' alternate itself.
            temp = vbCrLf & vbCrLf & "From " & DataArray(AlternateAirportIndex, 0) & " (" & DataArray(AlternateAirportIndex, 4) & ")" & " to " & DataArray(EndAirportIndex, 0) & " (" & DataArray(EndAirportIndex, 4) & ")" & vbCrLf & vbCrLf & "Distance = " & CInt(ResultsSortedFull(SelectedRow, 9)) & " nm" & vbCrLf & "True Heading = " & CInt(ResultsSortedFull(SelectedRow, 10)) & "°" & vbCrLf & "Mag Heading = " & CInt(ResultsSortedFull(SelectedRow, 14)) & "°" & vbCrLf
            If ResultsSortedFull(SelectedRow, 15) <> Nothing Then
                temp = temp & "Estimated Time Enroute = " & ResultsSortedFull(SelectedRow, 15) & vbCrLf
            End If
            temp = temp & vbCrLf & vbCrLf & DataArray(EndAirportIndex, 0) & " (" & DataArray(EndAirportIndex, 4) & ")" & " (Alternate)" & vbCrLf & vbCrLf & "Altitude: " & CInt(DataArray(EndAirportIndex, 5)) & " ft" & vbCrLf & "Magnetic Variation: " & CInt(DataArray(EndAirportIndex, 6)) & vbCrLf & "Civil/Military: " & EndCivilMilitary & vbCrLf & vbCrLf & Replace(DataArray(EndAirportIndex, 34), "#", vbCrLf) & vbCrLf & vbCrLf & Replace(DataArray(EndAirportIndex, 33), "#", vbCrLf) & vbCrLf & vbCrLf
            If DataArray(EndAirportIndex, 36) <> Nothing Then
                temp = temp + Replace(DataArray(EndAirportIndex, 36), "#", vbCrLf) & vbCrLf & vbCrLf
            End If
            If DataArray(EndAirportIndex, 3) <> Nothing Then
                temp = temp & DataArray(EndAirportIndex, 3) & vbCrLf
            End If
            If DataArray(EndAirportIndex, 2) <> Nothing Then
                temp = temp & DataArray(EndAirportIndex, 2) & vbCrLf
            End If
            If DataArray(EndAirportIndex, 1) <> Nothing Then
                temp = temp & DataArray(EndAirportIndex, 1) & vbCrLf
            End If
            Return temp
        End If
    End Function
    ''' <summary>
    ''' A start of -1 (a search from the current position) shows as "Current Position".
    ''' </summary>
    Public Function FlightString(ByVal start As Integer, ByVal ends As Integer, ByVal r1 As Short)
        Dim StartID As String
        If start = -1 Then
            StartID = "Current Position"
        Else
            StartID = DataArray(start, 0) & " (" & Trim(DataArray(start, 4)) & ")"
        End If
        Dim temp As String
        ' Unlike AirportInfo, this trims column 4 and always writes the estimated time enroute
        ' line, even when column 15 is Nothing. Three line breaks close the text.
        temp = "From " & StartID & " to " & DataArray(ends, 0) & " (" & Trim(DataArray(ends, 4)) & ")" & vbCrLf & vbCrLf & "Distance = " & CInt(ResultsSortedFull(r1, 9)) & " nm" & vbCrLf & "True Heading = " & CInt(ResultsSortedFull(r1, 10)) & "°" & vbCrLf & "Mag Heading = " & CInt(ResultsSortedFull(r1, 14)) & "°" & vbCrLf & "Estimated Time Enroute = " & ResultsSortedFull(r1, 15) & vbCrLf & vbCrLf & vbCrLf
        Return temp
    End Function
End Class
