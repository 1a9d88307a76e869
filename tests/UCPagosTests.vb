Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms
Imports MySqlConnector
Imports Xunit

' Runs against the database that .ci/run creates from src/Pagos.sql (user and password pagos).
Public Class UCPagosTests
    Private Shared Sub Exec(ByVal sql As String, ByVal ParamArray values() As Object)
        Using conexion As New MySqlConnection("Server=localhost;User ID=pagos;Password=pagos;Database=pagos")
            conexion.Open()
            Using comando As New MySqlCommand(sql, conexion)
                For i = 0 To values.Length - 1
                    comando.Parameters.AddWithValue("@p" & i, values(i))
                Next
                comando.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Clears the student's rows in both payment tables, so each test sees only the payments it
    ''' inserts, even on a rerun against the same database.
    ''' </summary>
    Private Shared Sub NuevoAlumno(ByVal cod As String)
        Exec("DELETE FROM ReportePagosBNB WHERE CodUEELPZ = @p0", cod)
        Exec("DELETE FROM ReportePagosMSC WHERE CodUEELPZ = @p0", cod)
    End Sub

    ''' <summary>
    ''' The insert lists no columns, so arguments must follow the table's column order; dates are
    ''' passed as yyyyMMdd strings and times as HHmmss.
    ''' </summary>
    Private Shared Sub PagoBNB(ByVal cod As String, ByVal concepto As String, ByVal periodo As Integer, ByVal importe As Decimal, ByVal fecha As String, ByVal hora As String)
        Exec("INSERT INTO ReportePagosBNB VALUES (@p0, @p1, @p2, @p3, @p4, @p5)", cod, concepto, periodo, importe, fecha, hora)
    End Sub

    Private Shared Sub PagoMSC(ByVal cod As String, ByVal concepto As String, ByVal importe As Decimal, ByVal fecha As String, ByVal hora As String)
        Exec("INSERT INTO ReportePagosMSC VALUES (@p0, @p1, @p2, @p3, @p4)", cod, concepto, importe, fecha, hora)
    End Sub

    ''' <summary>
    ''' REPLACE keeps a single row per id, so tests can declare the same charge type repeatedly; the
    ''' last argument is the number of months the MSC tab is expected to list for a monthly type.
    ''' </summary>
    Private Shared Sub TipoCobro(ByVal id As String, ByVal descrip As String, ByVal mensual As Boolean, ByVal max As Integer)
        Exec("REPLACE INTO IDTipoCobro VALUES (@p0, @p1, @p2, @p3)", id, descrip, mensual, max)
    End Sub

    ''' <summary>
    ''' The password and database can be overridden so the settings test can pass wrong values;
    ''' UpdatePagos runs before returning, so callers read already filled grids.
    ''' </summary>
    Private Shared Function Mostrar(ByVal cod As String, Optional ByVal pass As String = "pagos", Optional ByVal base As String = "pagos") As UC_Pagos.UC_Pagos
        Dim control As New UC_Pagos.UC_Pagos
        control.RWSERVER_NAME = "localhost"
        control.RWSERVER_USR = "pagos"
        control.RWSERVER_PASS = pass
        control.RWDATA_BASE = base
        control.RWCodUEELPZ = cod
        control.UpdatePagos()
        Return control
    End Function

    ''' <summary>A student with one monthly payment in each bank, shown in a new control.</summary>
    Private Shared Function MostrarUnPagoPorBanco(ByVal cod As String) As UC_Pagos.UC_Pagos
        ' Gives the student one paid BNB row and one paid MSC row, each followed by pending rows,
        ' which the colour and quote tests rely on.
        TipoCobro("T-MEN5", "MENSUALIDAD", True, 5)
        NuevoAlumno(cod)
        PagoBNB(cod, "MENS", 1, 100D, "20260105", "093015")
        PagoMSC(cod, "T-MEN5", 200D, "20260110", "080000")
        Return Mostrar(cod)
    End Function

    Private Shared Function Grilla(ByVal control As Control, ByVal nombre As String) As DataGridView
        ' Searches nested children too and takes the first match; a missing name throws instead of
        ' returning Nothing.
        Return CType(control.Controls.Find(nombre, True)(0), DataGridView)
    End Function

    Private Shared Function Texto(ByVal control As Control, ByVal nombre As String) As String
        Return control.Controls.Find(nombre, True)(0).Text
    End Function

    ''' <summary>The grid's rows, each as its cell values joined by "|".</summary>
    Private Shared Function Filas(ByVal grilla As DataGridView) As String()
        ' Empty cells become "", so a pending row reads like "MARZO||PENDIENTE||"; the invariant
        ' culture keeps numbers and dates independent of the machine's settings.
        Return grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(fila) String.Join("|", fila.Cells.Cast(Of DataGridViewCell)().Select(Function(c) Convert.ToString(c.Value, CultureInfo.InvariantCulture)))).ToArray()
    End Function

    <Fact>
    Public Sub BnbTabListsPaymentsAndPadsToTenRows()
        NuevoAlumno("T-BNB")
        PagoBNB("T-BNB", "MENS", 2, 150.5D, "20260105", "093015")
        PagoBNB("T-BNB", "MENS", 1, 150.5D, "20260203", "141200")
        Dim control = Mostrar("T-BNB")
        ' A second refresh must still give ten rows, so reloading replaces the rows rather than
        ' appending to them.
        control.UpdatePagos()
        Dim lineas = Filas(Grilla(control, "DGV_PagosBNB"))
        Assert.Equal(10, lineas.Length)
        ' Period 2 was paid on the earlier date, so it comes first: rows follow the payment date,
        ' not the period, and the period only picks the month name.
        Assert.Equal("FEBRERO|MENS|150.50|05/01/2026|09:30:15", lineas(0))
        Assert.Equal("ENERO|MENS|150.50|03/02/2026|14:12:00", lineas(1))
        Assert.Equal("MARZO||PENDIENTE||", lineas(2))
        Assert.Equal("OCTUBRE||PENDIENTE||", lineas(9))
        Assert.Equal("2", Texto(control, "Txt_Payments"))
        ' The eight pending rows pad the two payments up to ten, continuing the month names from
        ' MARZO through OCTUBRE.
        Assert.Equal("8", Texto(control, "Txt_Pendings"))
    End Sub

    <Fact>
    Public Sub MscTabListsPaymentsAndPendingMonthsUpToMax()
        ' A maximum of 5 gives five rows: the two payments plus three PENDIENTE rows; the concept
        ' shows the type's description, MENSUALIDAD.
        TipoCobro("T-MEN5", "MENSUALIDAD", True, 5)
        NuevoAlumno("T-MSC")
        PagoMSC("T-MSC", "T-MEN5", 200D, "20260110", "080000")
        PagoMSC("T-MSC", "T-MEN5", 200D, "20260210", "080000")
        Dim control = Mostrar("T-MSC")
        Dim lineas = Filas(Grilla(control, "DGV_PagosMSC"))
        Assert.Equal({"ENERO|MENSUALIDAD|200.00|10/01/2026|08:00:00", "FEBRERO|MENSUALIDAD|200.00|10/02/2026|08:00:00",
                      "MARZO||PENDIENTE||", "ABRIL||PENDIENTE||", "MAYO||PENDIENTE||"}, lineas)
        Assert.Equal("2", Texto(control, "Txt_PaymentsMSC"))
        Assert.Equal("3", Texto(control, "Txt_PendingsMSC"))
    End Sub

    <Fact>
    Public Sub ServerSettingsReachTheQueries()
        ' Both calls must fail with MySqlException, which shows the control's settings are the
        ' ones used to connect.
        Assert.Throws(Of MySqlException)(Sub() Mostrar("T-SET", pass:="incorrecta"))
        Assert.Throws(Of MySqlException)(Sub() Mostrar("T-SET", base:="otra_base"))
    End Sub

    <Fact>
    Public Sub PendingRowsAreBrownAndPaidRowsDarkBlue()
        Dim control = MostrarUnPagoPorBanco("T-COL")
        For Each nombre In {"DGV_PagosBNB", "DGV_PagosMSC"}
            Dim dgv = Grilla(control, nombre)
            ' Reading FormattedValue raises CellFormatting, which sets the row's colour.
            Dim pagada = dgv.Rows(0).Cells(0).FormattedValue
            Dim pendiente = dgv.Rows(1).Cells(0).FormattedValue
            Assert.Equal(Color.DarkBlue, dgv.Rows(0).Cells(0).Style.ForeColor)
            Assert.Equal(Color.Brown, dgv.Rows(1).Cells(0).Style.ForeColor)
            ' A row just added has no Importe yet.
            dgv.RowCount += 1
            Dim nueva = dgv.Rows(dgv.RowCount - 1).Cells(0).FormattedValue
        Next
    End Sub

    <Fact>
    Public Sub RowsAreSortedByDateThenTime()
        ' Inserted in reverse order: A and B share a date and differ only in time, so A before B
        ' proves the time breaks ties.
        TipoCobro("T-OTRO", "MATRICULA", False, 3)
        NuevoAlumno("T-ORD")
        PagoBNB("T-ORD", "C", 1, 3D, "20260301", "080000")
        PagoBNB("T-ORD", "B", 1, 2D, "20260115", "170000")
        PagoBNB("T-ORD", "A", 1, 1D, "20260115", "090000")
        PagoMSC("T-ORD", "T-OTRO", 3D, "20260301", "080000")
        PagoMSC("T-ORD", "T-OTRO", 2D, "20260115", "170000")
        PagoMSC("T-ORD", "T-OTRO", 1D, "20260115", "090000")
        Dim control = Mostrar("T-ORD")
        Dim bnb = Grilla(control, "DGV_PagosBNB")
        Dim msc = Grilla(control, "DGV_PagosMSC")
        Assert.Equal({"A", "B", "C"}, {bnb.Item("colConceptoCobro", 0).Value, bnb.Item("colConceptoCobro", 1).Value, bnb.Item("colConceptoCobro", 2).Value})
        Assert.Equal({"09:00:00", "17:00:00", "08:00:00"}, {msc.Item("colHoraMSC", 0).Value, msc.Item("colHoraMSC", 1).Value, msc.Item("colHoraMSC", 2).Value})
    End Sub

    <Fact>
    Public Sub BnbPaymentWithoutMonthRowIsLeftOut()
        NuevoAlumno("T-MES")
        PagoBNB("T-MES", "MENS", 1, 100D, "20260105", "093015")
        ' Period 13 has no month name, so that payment is not counted and the second row stays
        ' PENDIENTE.
        PagoBNB("T-MES", "MENS", 13, 100D, "20260205", "093015")
        Dim control = Mostrar("T-MES")
        Assert.Equal("1", Texto(control, "Txt_Payments"))
        Assert.Equal("PENDIENTE", Grilla(control, "DGV_PagosBNB").Item("colImporte", 1).Value)
    End Sub

    <Fact>
    Public Sub CodeWithQuoteIsFound()
        ' The code contains an apostrophe, and it must still match its payment in each table.
        Dim control = MostrarUnPagoPorBanco("T-O'Q")
        Assert.Equal("1", Texto(control, "Txt_Payments"))
        Assert.Equal("1", Texto(control, "Txt_PaymentsMSC"))
    End Sub

    <Fact>
    Public Sub MscNonMonthlyPaymentShowsAnteriorAndPendingMonthsFollowThePaidOnes()
        TipoCobro("T-MEN3", "MENSUALIDAD", True, 3)
        TipoCobro("T-OTRO", "MATRICULA", False, 5)
        NuevoAlumno("T-ANT")
        PagoMSC("T-ANT", "T-MEN3", 200D, "20260110", "080000")
        PagoMSC("T-ANT", "T-OTRO", 50D, "20260115", "080000")
        NuevoAlumno("T-ANT0")
        PagoMSC("T-ANT0", "T-OTRO", 50D, "20260115", "080000")
        ' Builds each student's MSC tab and returns the month column of its rows.
        Dim meses = Function(cod As String) Grilla(Mostrar(cod), "DGV_PagosMSC").Rows.Cast(Of DataGridViewRow)().Select(Function(f) f.Cells("colMesMSC").Value).ToArray()
        ' The non-monthly MATRICULA payment shows as ANTERIOR at its date position, and the
        ' pending months continue after the last paid monthly month.
        Assert.Equal({"ENERO", "ANTERIOR", "FEBRERO", "MARZO"}, meses("T-ANT"))
        ' With no monthly payment, the ANTERIOR row comes first and the pending months start from
        ' ENERO.
        Assert.Equal({"ANTERIOR", "ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO"}, meses("T-ANT0"))
    End Sub
End Class
