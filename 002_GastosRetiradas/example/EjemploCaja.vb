' Example of a till program's part: it opens the till's database, Caja.accdb in its folder, shows
' frmGastos or frmRetiradas as a dialog and prints what the dialog gives back.
' Use: EjemploCaja.exe gastos|retiradas [disco] [procesador] [idioma]
Imports System.Data.OleDb
Imports GastosRetiradas

Module EjemploCaja
    Sub Main(ByVal args() As String)
        Dim disco As String = If(args.Length > 1, args(1), "")
        Dim procesador As String = If(args.Length > 2, args(2), "")
        Dim conexion As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Caja.accdb")
        conexion.Open()
        If args.Length > 0 AndAlso args(0) = "retiradas" Then
            Dim retiradas As frmRetiradas = frmRetiradas.Instance(conexion, disco, procesador, If(args.Length > 3, args(3), "ESP"))
            Console.WriteLine("DialogResult: " & retiradas.ShowDialog().ToString())
            Console.WriteLine("codEmpleadoSel: " & retiradas.codEmpleadoSel & ", nomEmpleado: " & retiradas.nomEmpleado)
        Else
            Dim gastos As frmGastos = frmGastos.Instance(conexion, disco, procesador, If(args.Length > 3, args(3), "es"))
            Console.WriteLine("DialogResult: " & gastos.ShowDialog().ToString())
            Console.WriteLine("codEmpleadoSel: " & gastos.codEmpleadoSel & ", nomEmpleado: " & gastos.nomEmpleado)
        End If
        conexion.Close()
    End Sub
End Module
