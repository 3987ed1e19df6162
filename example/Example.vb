''' <summary>
''' Shows a totalGrid on a form: args(0) is the mode, args(1) a tab-separated text file of rows
''' with no header line.
''' </summary>
Module Example

    Sub Main(ByVal args() As String)
        Dim rows = IO.File.ReadAllLines(args(1)).Select(Function(line) line.Split(vbTab)).ToList()
        Dim table As New DataTable
        For i As Integer = 1 To rows.Max(Function(row) row.Length)
            table.Columns.Add()
        Next
        For Each row In rows
            table.Rows.Add(row)
        Next

        Dim grid As New totalGrid(args(0)) With {.Dock = DockStyle.Fill}
        Dim form As New Form With {.Text = strНазваниеПр, .Width = 900}
        form.Controls.Add(grid)
        ' Bound before the form is shown, the table is bound again when it shows and the captions
        ' are lost.
        AddHandler form.Shown, Sub() grid.DataSource = table
        Application.Run(form)
    End Sub

End Module
