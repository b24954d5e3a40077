''' <summary>
''' A dialog that lists satellite channels in a grid and keeps a tab-separated favorites file. On
''' the first load, FillProg fills the combo with "Fav Liste" followed by the names in
''' satellite.txt, and changing the combo calls FillProg again to refill the grid. In favorites mode
''' the grid comes from palFavorite.txt; otherwise it comes from the frequency list, filtered by the
''' chosen satellite. Double-clicking a row either appends it to the favorites file, or, in
''' favorites mode, deletes that favorite or rewrites every favorite from the frequency list. The
''' Loaded flag decides when the combo is filled and when a combo change triggers a refill.
''' </summary>
Public Class ProgForm
    ''' <summary>
    ''' Index of the current grid row, set by RowEnter and by the double-click handler.
    ''' </summary>
    Public RowNr As Integer
    ''' <summary>
    ''' Stays False until FillProg has run once.
    ''' </summary>
    Public Loaded As Boolean
    Private Sub ProgForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Loaded = False Then FillProg()
    End Sub
    Private Sub FillProg()
        If Loaded = False Then
            Dim arr As String() = Split(IO.File.ReadAllText(hauptform.WorkDir & "satellite.txt", System.Text.Encoding.Default), vbCrLf)
            ' Index 0 is favorites mode, and this exact text is compared in FillProg and in the
            ' double-click handler.
            Satellite.Items.Add("Fav Liste")
            For i As Integer = 0 To UBound(arr)
                Satellite.Items.Add(arr(i))
            Next
            ' This fires SelectedIndexChanged, but Loaded is still False, so FillProg is not
            ' re-entered.
            Satellite.SelectedIndex = 0
        End If
        Dim fname As Object
        ' From here on any failing statement is skipped; for example, a favorites line with fewer
        ' than eight tab fields fails in the Add call, so that row is simply not shown.
        On Error Resume Next
        Dim data As String() = Split(IO.File.ReadAllText(hauptform.WorkDir & "palFavorite.txt", System.Text.Encoding.Default), vbCrLf)
        datagrid.Rows.Clear()
        Dim count As Integer = 0
        If Satellite.Text = "Fav Liste" Then
            ' The file ends in CRLF, so the last split element is empty: "a" CRLF "b" CRLF gives
            ' three elements, and the loop covers indexes 0 and 1.
            For x As Integer = 0 To UBound(data) - 1
                datagrid.Rows.Add(x + 1,
                               Split(data(x), vbTab)(0),
                               Split(data(x), vbTab)(1),
                               Split(data(x), vbTab)(2),
                               Split(data(x), vbTab)(3),
                               Split(data(x), vbTab)(4),
                               Split(data(x), vbTab)(6),
                               Split(data(x), vbTab)(5),
                               Split(data(x), vbTab)(7))

            Next
        Else
            ' An updated copy in the Temp folder takes precedence over the shipped Satfreq.txt.
            If IO.File.Exists(Environment.GetEnvironmentVariable("Temp") & "\SatfreqUpdated.txt") Then
                fname = Environment.GetEnvironmentVariable("Temp") & "\SatfreqUpdated.txt"
            Else
                fname = hauptform.WorkDir & "Satfreq.txt"
            End If
            data = Split(IO.File.ReadAllText(fname, System.Text.Encoding.Default), vbCrLf)
            Dim zeile As String()
            Dim arr As String()
            For x As Integer = 0 To UBound(data)
                arr = Split(data(x), vbTab)
                ' Only lines with at least nine fields are used; field 8 holds several names
                ' separated by "%%", and each name becomes its own row.
                If UBound(arr) > 7 Then
                    zeile = Split(arr(8), "%%")
                    For i As Integer = 0 To UBound(zeile)
                        ' The satellite name is compared case-insensitively; rows are numbered by
                        ' count, starting at 0.
                        If UCase(arr(0)) = UCase(Me.Satellite.Text) Then
                            datagrid.Rows.Add(count,
                                              Trim(zeile(i)),
                                              Microsoft.VisualBasic.Right("00" & arr(1), 3),
                                              arr(2),
                                              arr(3),
                                              arr(4),
                                              arr(0),
                                              arr(5),
                                              arr(6))
                            count = count + 1
                        End If
                    Next
                End If
            Next
        End If
        ' Re-applies the column the user last sorted by, in ascending order; if no column is
        ' sorted the call fails and is skipped.
        datagrid.Sort(datagrid.SortedColumn, System.ComponentModel.ListSortDirection.Ascending)
        Loaded = True
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub datagrid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles datagrid.CellContentDoubleClick
        RowNr = e.RowIndex
        If Satellite.Text = "Fav Liste" Then
            ' OK deletes the clicked favorite; Cancel instead rewrites every favorite from the
            ' current frequency list.
            If MsgBox(datagrid.Rows(RowNr).Cells(1).Value & " Delete?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                Dim data As String() = Split(IO.File.ReadAllText(hauptform.WorkDir & "palFavorite.txt", System.Text.Encoding.Default), vbCrLf)

                ' The file is rebuilt by appending each kept line, so every favorite whose name
                ' equals cell 1 is removed. On Error is not active in this handler, so errors
                ' propagate.
                IO.File.Delete(hauptform.WorkDir & "palFavorite.txt")
                For x As Integer = 0 To UBound(data) - 1
                    If Split(data(x), vbTab)(0) = datagrid.Rows(RowNr).Cells(1).Value Then
                        Continue For
                    Else
                        My.Computer.FileSystem.WriteAllText(hauptform.WorkDir & "palFavorite.txt", data(x) & vbCrLf, True)
                    End If

                Next
                MsgBox(datagrid.Rows(RowNr).Cells(1).Value & " Deleted")
            Else
                Dim data As String() = Split(IO.File.ReadAllText(hauptform.WorkDir & "palFavorite.txt", System.Text.Encoding.Default), vbCrLf)
                Dim databas As String()
                IO.File.Delete(hauptform.WorkDir & "palFavorite.txt")
                Dim fname
                If IO.File.Exists(Environment.GetEnvironmentVariable("Temp") & "\SatfreqUpdated.txt") Then
                    fname = Environment.GetEnvironmentVariable("Temp") & "\SatfreqUpdated.txt"
                Else
                    fname = hauptform.WorkDir & "Satfreq.txt"
                End If
                Dim neu As String()
                Dim arr As String()
                Dim text As String
                databas = Split(IO.File.ReadAllText(fname, System.Text.Encoding.Default), vbCrLf)
                For i As Integer = 0 To data.GetUpperBound(0) - 1
                    neu = Split(data(i), vbTab)
                    For j As Integer = 0 To databas.GetUpperBound(0)
                        arr = Split(databas(j), vbTab)
                        text = ""
                        ' A match needs the same satellite name (favorite field 6 against
                        ' frequency field 0) and equal fields 3 and 4; the first matching line
                        ' wins.
                        If arr(0) = neu(6) AndAlso arr(3) = neu(3) AndAlso arr(4) = neu(4) Then
                            neu(1) = arr(1)
                            neu(2) = arr(2)
                            neu(6) = arr(0)
                            neu(3) = arr(3)
                            neu(4) = arr(4)
                            ' With no match, text stays empty and the rewritten line gets an empty
                            ' eighth field; fields past index 7 are dropped.
                            text = arr(6)
                            Exit For
                        End If

                    Next
                    My.Computer.FileSystem.WriteAllText(hauptform.WorkDir & "palFavorite.txt", neu(0) & vbTab & neu(1) & vbTab & neu(2) & vbTab & neu(3) & vbTab & neu(4) & vbTab & neu(5) & vbTab & neu(6) & vbTab & text & vbCrLf, True)
                Next
            End If
        Else
            ' Appends cells 1–5, then 7, 6, 8, which restores the favorites file's field order.
            My.Computer.FileSystem.WriteAllText(hauptform.WorkDir & "palFavorite.txt", datagrid.Rows(RowNr).Cells(1).Value & vbTab & datagrid.Rows(RowNr).Cells(2).Value & vbTab & datagrid.Rows(RowNr).Cells(3).Value & vbTab & datagrid.Rows(RowNr).Cells(4).Value & vbTab & datagrid.Rows(RowNr).Cells(5).Value & vbTab & datagrid.Rows(RowNr).Cells(7).Value & vbTab & datagrid.Rows(RowNr).Cells(6).Value & vbTab & datagrid.Rows(RowNr).Cells(8).Value & vbCrLf, True)
            MsgBox(datagrid.Rows(RowNr).Cells(1).Value & " copied to favorites")
        End If
    End Sub

    Private Sub datagrid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles datagrid.RowEnter
        RowNr = e.RowIndex
    End Sub

    Private Sub Satellite_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Satellite.SelectedIndexChanged
        If Loaded Then FillProg()
    End Sub

    ''' <summary>
    ''' Mono's grid raises CellDoubleClick, never CellContentDoubleClick, for a double-click on a
    ''' text cell; there the double-click goes to the CellContentDoubleClick handler. Windows raises
    ''' both, so this does nothing there.
    ''' </summary>
    Private Sub datagrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles datagrid.CellDoubleClick
        If Type.GetType("Mono.Runtime") IsNot Nothing Then datagrid_CellContentDoubleClick(sender, e)
    End Sub
End Class
