Imports System.IO

''' <summary>
''' Uses the three libraries as the program does: the database file made from BaseDatos.sql is
''' the first argument.
''' </summary>
Module Programa

    ''' <summary>
    ''' The database path must be the first argument, and with no arguments args(0) throws. It is
    ''' stored in DAL.Conexion.RutaBaseDatos before any DAL object is created, and it also decides
    ''' where the text file is written further down.
    ''' </summary>
    Sub Main(ByVal args() As String)
        DAL.Conexion.RutaBaseDatos = args(0)

        Dim maestros As New DAL.DatosMaestros()
        Dim provincias As DataSet = maestros.ObtenerDato("DIPA_PROVINCIAS", "C_PROVINCIA, D_PROVINCIA", "")
        ' Province 22 is seeded only when the table is empty, so later runs over the same file do
        ' not add it again.
        If provincias.Tables(0).Rows.Count = 0 Then
            provincias.Tables(0).Rows.Add(22, "Huesca")
            maestros.GuardarProvincias(provincias)
        End If
        ' The table is read back instead of printing the seeded DataSet, so the listing shows what
        ' was actually stored.
        For Each fila As DataRow In maestros.ObtenerDato("DIPA_PROVINCIAS", "C_PROVINCIA, D_PROVINCIA", "").Tables(0).Rows
            Console.WriteLine("Provincia " & fila("C_PROVINCIA").ToString() & ": " & fila("D_PROVINCIA").ToString())
        Next

        Dim solicitudes As New DAL.Solicitudes()
        Dim ds As BOL.dsSolicitudes = solicitudes.ObtenerSolicitudes(1)
        Dim nueva As DataRow = ds.Tables(0).NewRow()
        ' The key comes from ObtieneSiguienteId and not from the in-memory DataTable, so it is
        ' based on the stored data.
        nueva("ID_SOLICITUD") = solicitudes.ObtieneSiguienteId()
        nueva("CD_TIPO_SOLICITUD") = 1
        nueva("CD_PROVINCIA") = 22
        nueva("TX_NOMBRE_SOLICITANTE") = "Bodegas del Somontano"
        nueva("fAlta") = Today
        ds.Tables(0).Rows.Add(nueva)
        solicitudes.GuardarSolicitudes(1, ds)
        For Each fila As DataRow In solicitudes.ObtenerSolicitudes(1).Tables(0).Rows
            Console.WriteLine("Solicitud " & fila("ID_SOLICITUD").ToString() & ": " & fila("TX_NOMBRE_SOLICITANTE").ToString() & ", " & CDate(fila("fAlta")).ToShortDateString())
        Next

        Dim transformador As New Convertidor.Transformador()
        transformador.RutaXLS = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "diseno.txt")
        transformador.rutaXML = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datos.xml")
        ' The output file sits beside the database with its extension changed, so datos/base.db
        ' gives datos/base.txt.
        transformador.RutaTXT = Path.ChangeExtension(args(0), ".txt")
        Dim resultado As String = transformador.Ejecutar()
        ' Ejecutar returns an empty string on success and a message otherwise.
        If resultado = "" Then
            Console.WriteLine("Fichero generado: " & transformador.RutaTXT)
            Console.Write(File.ReadAllText(transformador.RutaTXT))
        Else
            Console.WriteLine(resultado)
        End If
    End Sub

End Module
