''' <summary>
''' Read-only DataGridView whose header set is chosen by the constructor's mode string: "Итоги"
''' selects the five-column list, any other value the seven-column one, and later changes to mode do
''' not switch it. On every DataSourceChanged, ViewUpdate overwrites each column's header text by
''' index from that list, so the bound source needs no more columns than the list has, then calls
''' Resizeing. Resizeing, also run on SizeChanged, fixes the first column at 180 pixels and splits
''' the remaining width, less border and scrollbar, evenly by integer division: width 800, scrollbar
''' 17, five columns gives (800-2-180-17)\4 = 150. ShowScrollBars re-shows a hidden vertical
''' scrollbar along the right edge.
''' </summary>
Public Class totalGrid
    Inherits DataGridView

    Private CAPTIONHEIGHT As Integer
    Private BORDERWIDTH As Integer
    Private MODE_ As String = ""
    Public Property mode() As String
        Get
            Return MODE_
        End Get
        Set(ByVal val As String)
            MODE_ = val
        End Set
    End Property
    Private nameHeaders_1 As List(Of String)
    Private nameHeaders_2 As List(Of String)
    Private nameHeaders As List(Of String)

    Public Sub New(ByVal mode_val As String)
        CAPTIONHEIGHT = 2
        BORDERWIDTH = 2

        nameHeaders_1 = New List(Of String) From {"Наименование лесничества", "Количество договоров из 6 ОИП, в шт", "Площадь договоров из 6 ОИП, в га", "Количество договоров по сервитуту, в шт", "Площадь договоров по сервитуту, в га"}
        nameHeaders_2 = New List(Of String) From {"Наименование лесничества", "Номер договора", "Дата договора", "Заготовка древесины от других видов(1), всего," & vbCrLf & "тыс м3", "Заготовка древесины от других видов(1), хвойное, " & vbCrLf & "тыс м3", "Заготовка древесины от других видов(1), твердолист.," & vbCrLf & "тыс м3", "Заготовка древесины от других видов(1), мягколист.," & vbCrLf & "тыс м3"}

        VerticalScrollBar.Visible = True
        AddHandler VerticalScrollBar.VisibleChanged, AddressOf ShowScrollBars
        AddHandler Me.SizeChanged, AddressOf Resizeing
        AddHandler DataSourceChanged, AddressOf ViewUpdate

        RowHeadersVisible = False
        Me.ReadOnly = True
        EnableHeadersVisualStyles = False
        BorderStyle = BorderStyle.FixedSingle

        ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        With ColumnHeadersDefaultCellStyle
            .BackColor = Color.DimGray
            .ForeColor = Color.LightGray
            .Font = New Font("Arial", 9, FontStyle.Bold)
            .Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With Me.DefaultCellStyle
            .SelectionBackColor = Color.LightGray
            .SelectionForeColor = Color.DimGray
        End With
        CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal

        AllowUserToResizeRows = False
        AllowUserToAddRows = False

        MODE_ = mode_val
        nameHeaders = IIf(mode_val = "Итоги", nameHeaders_1, nameHeaders_2)
    End Sub

    Private Sub ShowScrollBars(ByVal sender As Object, ByVal e As EventArgs)
        If Not VerticalScrollBar.Visible Then
            Dim w As Integer = VerticalScrollBar.Width
            VerticalScrollBar.Location = New Point(Me.ClientRectangle.Width - w - BORDERWIDTH, CAPTIONHEIGHT)
            VerticalScrollBar.Size = New Size(w, Me.ClientRectangle.Height - CAPTIONHEIGHT - BORDERWIDTH)
            VerticalScrollBar.Show()
        End If
    End Sub

    Sub Resizeing()
        If Columns.Count > 0 Then
            Columns(0).Width = 180
            Dim w As Integer = (Me.Width - BORDERWIDTH - Columns(0).Width - VerticalScrollBar.Width) \ (Columns.Count - 1)
            Console.WriteLine("RESIZE     width: {0}   cntColumns: {1} ({2}:{3})", Me.Width.ToString, Columns.Count, Me.Width - BORDERWIDTH - Columns(0).Width - VerticalScrollBar.Width, w)
            For i As Integer = 1 To Columns.Count - 1
                Columns(i).Width = w
            Next
        End If
    End Sub

    Sub ViewUpdate()
        For i As Integer = 0 To Columns.Count - 1
            Columns(i).HeaderText = nameHeaders(i)
        Next
        Resizeing()
    End Sub

End Class
