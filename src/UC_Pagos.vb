' Shows the payment history for the code set through RWCodUEELPZ in two grids, BNB and MSC, and
' pads each grid with "PENDIENTE" rows up to an expected count. UpdatePagos is the entry point: it
' rebuilds the MSC grid and then the BNB grid, so RWCodUEELPZ must be set before it is called.
' Both builders share one StringBuilder. Each builder runs its query through a helper that keeps
' the DataSet, its "Tabla" table and that table's row count in fields, and then reads rows from
' those fields. The CellFormatting handlers then colour each row by whether its Importe cell holds
' "PENDIENTE".
Imports System.Text
Public Class UC_Pagos
    ''' <summary>
    ''' Both update methods reuse this builder, and each one empties it with Remove(0, Length)
    ''' before appending, so one query's text never leaks into the next; 350 is only the starting
    ''' capacity.
    ''' </summary>
    Dim query As New StringBuilder(350)
    Dim CodUEELPZ_Value As String = ""
    Dim Curso_Value As String = ""
    Dim DS_Temp As DataSet
    Dim DS_Temp_Count As Integer
    Dim DS_Temp_Tbl As DataTable
    Dim DS_PagosBNB As DataSet
    Dim DS_PagosBNB_Count As Integer
    Dim DS_PagosBNB_Tbl As DataTable
    Dim DS_PagosMSC As DataSet
    Dim DS_PagosMSC_Count As Integer
    Dim DS_PagosMSC_Tbl As DataTable

    ''' <summary>
    ''' Runs the query through ExecuteQueryDS and caches the DataSet, its "Tabla" table and that
    ''' table's row count for the caller's loops.
    ''' </summary>
    Private Sub DS_Temp_Exec(ByVal query As String)
        DS_Temp = ExecuteQueryDS(query)
        DS_Temp_Count = DS_Temp.Tables("Tabla").Rows.Count
        DS_Temp_Tbl = DS_Temp.Tables("Tabla")
    End Sub
    ''' <summary>
    ''' Same caching as DS_Temp_Exec, kept in the BNB fields that UpdatePagosBNB reads.
    ''' </summary>
    Private Sub DS_PagosBNB_Exec(ByVal query As String)
        DS_PagosBNB = ExecuteQueryDS(query)
        DS_PagosBNB_Count = DS_PagosBNB.Tables("Tabla").Rows.Count
        DS_PagosBNB_Tbl = DS_PagosBNB.Tables("Tabla")
    End Sub
    ''' <summary>
    ''' Same caching as DS_Temp_Exec, kept in the MSC fields that UpdatePagosMSC reads.
    ''' </summary>
    Private Sub DS_PagosMSC_Exec(ByVal query As String)
        DS_PagosMSC = ExecuteQueryDS(query)
        DS_PagosMSC_Count = DS_PagosMSC.Tables("Tabla").Rows.Count
        DS_PagosMSC_Tbl = DS_PagosMSC.Tables("Tabla")
    End Sub

    ''' <summary>
    ''' The two rebuilds share no grid or counter, only the query builder, which each one clears
    ''' first.
    ''' </summary>
    Public Sub UpdatePagos()
        UpdatePagosMSC()
        UpdatePagosBNB()
    End Sub
    Private Sub UpdatePagosBNB()
        'Asigna Mes,Concepto Cobro,Importe y Fecha
        query.Remove(0, query.Length)
        query.Append("SELECT IDMes.Descrip AS MES")
        query.Append(",ReportePagosBNB.CodConceptoCobro AS ConceptoCobro")
        query.Append(",ReportePagosBNB.Importe AS Importe")
        query.Append(",ReportePagosBNB.FechaCobro AS Fecha")
        query.Append(",ReportePagosBNB.HoraCobro AS Hora")
        ' Single quotes in the code are doubled so the value stays inside the SQL literal. The
        ' comma join, filtered by PerFacturacion=IDMes.ID, acts as an inner join, so payments with
        ' no matching IDMes row are not shown.
        query.Append(" FROM ReportePagosBNB,IDMes WHERE ReportePagosBNB.CodUEELPZ = '" + Replace(CodUEELPZ_Value, "'", "''") + "' ")
        query.Append(" AND ReportePagosBNB.PerFacturacion=IDMes.ID")
        ' This sort fixes the order of the grid rows, oldest payment first.
        query.Append(" ORDER BY ReportePagosBNB.FechaCobro ASC, ReportePagosBNB.HoraCobro ASC")
        DS_PagosBNB_Exec(query.ToString)
        ' Clearing first keeps repeated calls from stacking old rows under new ones.
        DGV_PagosBNB.Rows.Clear()

        Dim fecha As String
        Dim hora As String


        For x = 0 To DS_PagosBNB_Count - 1
            Dim newRow As Integer = DGV_PagosBNB.RowCount
            ' Raising RowCount appends one blank row at index newRow, which is then filled cell by
            ' cell through the column names.
            DGV_PagosBNB.RowCount += 1

            DGV_PagosBNB.Item("colConceptoCobro", newRow).Value = DS_PagosBNB_Tbl.Rows(x).Item("ConceptoCobro")
            ' The month label is the IDMes name of the payment's PerFacturacion.
            DGV_PagosBNB.Item("colMes", newRow).Value = DS_PagosBNB_Tbl.Rows(x).Item("MES")
            DGV_PagosBNB.Item("colImporte", newRow).Value = DS_PagosBNB_Tbl.Rows(x).Item("Importe")
            'ParaFecha
            fecha = DS_PagosBNB_Tbl.Rows(x).Item("Fecha")
            ' Reads characters 7-8 as the day, 5-6 as the month and 1-4 as the year, turning eight
            ' digits in year-month-day order into dd/mm/yyyy.
            fecha = Mid(fecha, 7, 2) + "/" + Mid(fecha, 5, 2) + "/" + Mid(fecha, 1, 4)
            DGV_PagosBNB.Item("colFecha", newRow).Value = fecha
            'paraHora
            hora = DS_PagosBNB_Tbl.Rows(x).Item("Hora")
            ' Splits six digits into pairs, so "093005" becomes "09:30:05".
            hora = Mid(hora, 1, 2) + ":" + Mid(hora, 3, 2) + ":" + Mid(hora, 5, 2)
            DGV_PagosBNB.Item("colHora", newRow).Value = hora
        Next

        ' Pads the grid to ten rows: with 3 payments, x runs from 3 to 9, which adds seven pending
        ' rows labelled with month indices 4 to 10. With ten or more payments this loop does not
        ' run.
        For x = DS_PagosBNB_Count To 9
            Dim newRow As Integer = DGV_PagosBNB.RowCount
            DGV_PagosBNB.RowCount += 1
            DGV_PagosBNB.Item("colMes", newRow).Value = GetMonthByIndex(x + 1)
            DGV_PagosBNB.Item("colImporte", newRow).Value = "PENDIENTE"
        Next
        Txt_Payments.Text = DS_PagosBNB_Count
        ' Math.Max keeps the pending count at 0 when more than ten payments exist.
        Txt_Pendings.Text = Math.Max(0, 10 - DS_PagosBNB_Count)
    End Sub
    Private Sub UpdatePagosMSC()
        'Asigna Mes,Concepto Cobro,Importe y Fecha
        query.Remove(0, query.Length)
        query.Append("SELECT")
        query.Append(" IDTipoCobro.Descrip AS ConceptoCobro")
        query.Append(",IDTipoCobro.PagoMensual AS PagoMensual")
        query.Append(",IDTipoCobro.MaxNumPagos AS Max")
        query.Append(",ReportePagosMSC.Importe AS Importe")
        query.Append(",ReportePagosMSC.FechaCobro AS Fecha")
        query.Append(",ReportePagosMSC.HoraCobro AS Hora")
        query.Append(" FROM")
        ' Because of the inner join, a payment whose concept has no IDTipoCobro row is not listed.
        ' PagoMensual and MaxNumPagos come from the concept, not from the payment.
        query.Append(" ReportePagosMSC INNER JOIN IDTipoCobro ON ReportePagosMSC.CodConceptoCobro = IDTipoCobro.ID")
        query.Append(" WHERE ReportePagosMSC.CodUEELPZ = '" + Replace(CodUEELPZ_Value, "'", "''") + "' ")
        query.Append(" ORDER BY ReportePagosMSC.FechaCobro ASC, ReportePagosMSC.HoraCobro ASC")
        DS_PagosMSC_Exec(query.ToString)
        DGV_PagosMSC.Rows.Clear()

        Dim fecha As String
        Dim hora As String
        Dim isPagoMensual As Boolean
        Dim count_Mes_Real As Short = 0
        Dim NumMaxPagosMSC As Short = 0

        'PAGOS MSC QUE YA SE HICIERON
        For x = 0 To DS_PagosMSC_Count - 1
            Dim newRow As Integer = DGV_PagosMSC.RowCount
            DGV_PagosMSC.RowCount += 1

            ' Only monthly payments advance the month counter. For example, monthly, non-monthly,
            ' monthly gives the labels for month 1, then "ANTERIOR", then month 2.
            isPagoMensual = CBool(DS_PagosMSC_Tbl.Rows(x).Item("PagoMensual"))
            ' The last monthly row's Max decides the pending rows; until a monthly row is read,
            ' each row's Max stands in. With no rows it stays 0 and no pending rows are added.
            If isPagoMensual OrElse count_Mes_Real = 0 Then NumMaxPagosMSC = CShort(DS_PagosMSC_Tbl.Rows(x).Item("Max"))
            If isPagoMensual Then
                count_Mes_Real += 1
                DGV_PagosMSC.Item("colMesMSC", newRow).Value = GetMonthByIndex(count_Mes_Real)
            Else
                DGV_PagosMSC.Item("colMesMSC", newRow).Value = "ANTERIOR"
            End If
            DGV_PagosMSC.Item("colConceptoCobroMSC", newRow).Value = DS_PagosMSC_Tbl.Rows(x).Item("ConceptoCobro")
            DGV_PagosMSC.Item("colImporteMSC", newRow).Value = DS_PagosMSC_Tbl.Rows(x).Item("Importe")
            'ParaFecha
            fecha = DS_PagosMSC_Tbl.Rows(x).Item("Fecha")
            fecha = Mid(fecha, 7, 2) + "/" + Mid(fecha, 5, 2) + "/" + Mid(fecha, 1, 4)
            DGV_PagosMSC.Item("colFechaMSC", newRow).Value = fecha
            'paraHora
            hora = DS_PagosMSC_Tbl.Rows(x).Item("Hora")
            hora = Mid(hora, 1, 2) + ":" + Mid(hora, 3, 2) + ":" + Mid(hora, 5, 2)
            DGV_PagosMSC.Item("colHoraMSC", newRow).Value = hora
        Next

        'PAGOS MSC PENDIENTES
        For x = count_Mes_Real To (NumMaxPagosMSC - 1)
            Dim newRow As Integer = DGV_PagosMSC.RowCount
            DGV_PagosMSC.RowCount += 1
            ' With count_Mes_Real 2 and Max 5, x runs 2 to 4, giving month indices 3, 4 and 5.
            DGV_PagosMSC.Item("colMesMSC", newRow).Value = GetMonthByIndex(x + 1)
            DGV_PagosMSC.Item("colImporteMSC", newRow).Value = "PENDIENTE"
        Next
        Txt_PaymentsMSC.Text = count_Mes_Real
        ' Clamped at 0 so that more monthly payments than the maximum never show a negative
        ' pending count.
        Txt_PendingsMSC.Text = Math.Max(0, NumMaxPagosMSC - count_Mes_Real)

    End Sub


    ''' <summary>
    ''' Setting the code does not refresh the grids; UpdatePagos must be called afterwards.
    ''' </summary>
    Public Property RWCodUEELPZ() As String
        Get
            Return CodUEELPZ_Value
        End Get
        Set(ByVal Value As String)
            CodUEELPZ_Value = Value
        End Set
    End Property
    ''' <summary>
    ''' Curso_Value is only stored and returned; neither query in this class reads it.
    ''' </summary>
    Public Property RWCurso() As String
        Get
            Return Curso_Value
        End Get
        Set(ByVal Value As String)
            Curso_Value = Value
        End Set
    End Property
    ''' <summary>
    ''' This property and the other server properties below pass straight through to variables that
    ''' this class reads and writes but does not declare.
    ''' </summary>
    Public Property RWSERVER_NAME() As String
        Get
            Return SERVER_NAME
        End Get
        Set(ByVal Value As String)
            SERVER_NAME = Value
        End Set
    End Property
    Public Property RWSERVER_PASS() As String
        Get
            Return SERVER_PASS
        End Get
        Set(ByVal Value As String)
            SERVER_PASS = Value
        End Set
    End Property
    Public Property RWSERVER_USR() As String
        Get
            Return SERVER_USR
        End Get
        Set(ByVal Value As String)
            SERVER_USR = Value
        End Set
    End Property
    Public Property RWDATA_BASE() As String
        Get
            Return DATA_BASE
        End Get
        Set(ByVal Value As String)
            DATA_BASE = Value
        End Set
    End Property

    Private Sub DGV_PagosBNB_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV_PagosBNB.CellFormatting
        ' Each pending row has "PENDIENTE" in Importe, and that text decides the colour of the
        ' whole row. Header cells have row index -1 and are left as they are.
        If e.RowIndex < 0 Then Exit Sub
        ' Convert.ToString turns an empty cell into an empty string, so blank cells compare
        ' without error. Any row whose Importe is not exactly "PENDIENTE" is coloured DarkBlue.
        If Convert.ToString(DGV_PagosBNB.Rows(e.RowIndex).Cells("colImporte").Value) = "PENDIENTE" Then
            For Each cell As DataGridViewCell In DGV_PagosBNB.Rows(e.RowIndex).Cells
                cell.Style.ForeColor = Color.Brown
            Next
        Else
            For Each cell As DataGridViewCell In DGV_PagosBNB.Rows(e.RowIndex).Cells
                cell.Style.ForeColor = Drawing.Color.DarkBlue
            Next
        End If

    End Sub

    ''' <summary>
    ''' Applies the same colouring rule to the MSC grid, keyed on colImporteMSC.
    ''' </summary>
    Private Sub DGV_PagosMSC_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV_PagosMSC.CellFormatting
        If e.RowIndex < 0 Then Exit Sub
        If Convert.ToString(DGV_PagosMSC.Rows(e.RowIndex).Cells("colImporteMSC").Value) = "PENDIENTE" Then
            For Each cell As DataGridViewCell In DGV_PagosMSC.Rows(e.RowIndex).Cells
                cell.Style.ForeColor = Color.Brown
            Next
        Else
            For Each cell As DataGridViewCell In DGV_PagosMSC.Rows(e.RowIndex).Cells
                cell.Style.ForeColor = Drawing.Color.DarkBlue
            Next
        End If
    End Sub
End Class
