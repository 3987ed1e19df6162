''' <summary>
''' Binds small tables to totalGrid controls without a form, then checks the captions each mode
''' gives, the read-only flag in mode "Итоги", and column widths on binding and on resize.
''' </summary>
Public Class totalGridTests

    ''' <summary>
    ''' Builds a table with the given column count and two empty rows, and binds it to a grid 900
    ''' wide.
    ''' </summary>
    Private Function Bound(ByVal mode As String, ByVal columns As Integer) As totalGrid
        Dim table As New DataTable
        For c As Integer = 1 To columns
            table.Columns.Add()
        Next
        table.Rows.Add()
        table.Rows.Add()
        ' The grid has no parent form, so a BindingContext is set by hand; without one, setting
        ' DataSource creates no columns.
        Dim grid As New totalGrid(mode) With {.Width = 900, .BindingContext = New BindingContext}
        grid.DataSource = table
        Return grid
    End Function

    Private Function Captions(ByVal grid As totalGrid) As String()
        Return grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray()
    End Function

    <Fact>
    Sub TotalsModeShowsTotalsCaptionsReadOnlyAndLaysOutColumns()
        Dim grid = Bound("Итоги", 5)
        Assert.Equal({"Наименование лесничества", "Количество договоров из 6 ОИП, в шт", "Площадь договоров из 6 ОИП, в га", "Количество договоров по сервитуту, в шт", "Площадь договоров по сервитуту, в га"}, Captions(grid))
        Assert.True(grid.ReadOnly)
        Assert.Equal(180, grid.Columns(0).Width)
        ' Worked for width 900: subtract 2, the fixed 180 of the first column and the vertical
        ' scroll bar width, then split by integer division over the four remaining columns.
        Dim w = (900 - 2 - 180 - SystemInformation.VerticalScrollBarWidth) \ 4
        For i As Integer = 1 To 4
            Assert.Equal(w, grid.Columns(i).Width)
        Next
    End Sub

    <Fact>
    Sub OtherModeShowsContractCaptions()
        Dim grid = Bound("Договоры", 7)
        Dim вид = "Заготовка древесины от других видов(1), "
        Assert.Equal({"Наименование лесничества", "Номер договора", "Дата договора", вид & "всего," & vbCrLf & "тыс м3", вид & "хвойное, " & vbCrLf & "тыс м3", вид & "твердолист.," & vbCrLf & "тыс м3", вид & "мягколист.," & vbCrLf & "тыс м3"}, Captions(grid))
    End Sub

    <Fact>
    Sub ResizingLaysColumnsOutAgain()
        Dim grid = Bound("Итоги", 5)
        Dim before = grid.Columns(1).Width
        grid.Width += 400
        Assert.Equal(180, grid.Columns(0).Width)
        For i As Integer = 1 To 4
            ' The extra 400 goes only to the four flexible columns, 100 each, while the first
            ' stays at 180.
            Assert.Equal(before + 100, grid.Columns(i).Width)
        Next
    End Sub

    <Fact>
    Sub TableWithNoColumnsIsHarmless()
        ' With zero columns, binding and resizing must not throw, and the grid keeps no columns.
        Dim grid = Bound("Итоги", 0)
        grid.Width += 400
        Assert.Empty(grid.Columns)
    End Sub

End Class
