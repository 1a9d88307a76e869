Imports System.Windows.Forms

' Shows the payments of one student: Example.exe server user password database CodUEELPZ
Module Program
    <STAThread>
    Sub Main(ByVal args() As String)
        Dim pagos As New UC_Pagos.UC_Pagos
        pagos.RWSERVER_NAME = args(0)
        pagos.RWSERVER_USR = args(1)
        pagos.RWSERVER_PASS = args(2)
        pagos.RWDATA_BASE = args(3)
        pagos.RWCodUEELPZ = args(4)
        pagos.UpdatePagos()

        Dim ventana As New Form
        ventana.Text = "Pagos " & args(4)
        ventana.ClientSize = pagos.Size
        ventana.Controls.Add(pagos)
        Application.Run(ventana)
    End Sub
End Module
