' Gathers the data of one payment request from database queries into DataSets, by two routes.
' ObtenerGeneracionSolicitudPago fills a fixed series of named tables through the GetAdapter
' methods for the request id, and can renumber summary concepts through
' CambiarConceptosResumenDecr18. It then derives a table of included invoices.
' ObtenerGeneracionSPCalidadGAIA fills a similar working set and merges lookup tables into it,
' then reshapes it into a separate DataSet of output tables, where every detail row repeats the
' same expedient code and payment number. Each step reads tables filled by earlier steps, so their
' order matters.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports BOL


Partial Public Class SolicitudesPago

  ''' <summary>
  ''' Fills the named tables in a fixed order with the adapter for idSolicitudPago, then copies rows
  ''' from PATCD_ARTICULO_23_3 into PATCR_FACTURAS_INCLUIDA. There is no error handling, so a
  ''' failing query or a missing column stops the method and the exception reaches the caller.
  ''' </summary>
  Public Function ObtenerGeneracionSolicitudPago(ByVal idSolicitudPago As Integer, Optional ByVal decreto As Integer = 0) As DataSet
    Dim ds As New DataSet
    Dim adapter As New OleDbDataAdapter

    ds.Tables.Add("PATCD_SOLICITUDES_PAGO")
    ' Filling an empty DataTable creates its columns from the query result, so each table's schema
    ' is whatever its adapter returns.
    adapter = GetAdapterSolicitudPago(idSolicitudPago)
    adapter.Fill(ds.Tables("PATCD_SOLICITUDES_PAGO"))
    ds.Tables.Add("PATCR_DECLARATIVAS_SOLICITUD_PAGO")
    adapter = GetAdapterDatosDeclarativas(idSolicitudPago)
    adapter.Fill(ds.Tables("PATCR_DECLARATIVAS_SOLICITUD_PAGO"))
    ds.Tables.Add("PATCD_SUBVENCIONES_PAGO")
    adapter = GetAdapterSubvencionesPago(idSolicitudPago)
    adapter.Fill(ds.Tables("PATCD_SUBVENCIONES_PAGO"))
    ds.Tables.Add("PATCD_FINANCIACION_GASTO")
    adapter = GetAdapterFinanciacionGasto(idSolicitudPago)
    adapter.Fill(ds.Tables("PATCD_FINANCIACION_GASTO"))
    ds.Tables.Add("PATCD_LISTAS_JUSTIFICANTE")
    adapter = GetAdapterListasJustificante(idSolicitudPago)
    adapter.Fill(ds.Tables("PATCD_LISTAS_JUSTIFICANTE"))
    ' decreto defaults to 0, so the renumbering runs only when a caller passes 18. It touches only
    ' the justificante list filled just before, and tables filled later keep their codes.
    If decreto = 18 Then   'Si es de Decreto 18 sustituye los conceptos de resumen de impreso normal por los de Decr 18
      CambiarConceptosResumenDecr18(ds, "PATCD_LISTAS_JUSTIFICANTE", "ID_CONCEPTO")
    End If
    ds.Tables.Add("PATCD_DIFERENCIA_PREVISTO")
    adapter = GetAdapterDiferenciaPrevisto(idSolicitudPago)
    adapter.Fill(ds.Tables("PATCD_DIFERENCIA_PREVISTO"))
    ds.Tables.Add("PATCD_COMPARATIVA_CANTIDAD")
    adapter = GetAdapterComparativaCantidad(idSolicitudPago)
    adapter.Fill(ds.Tables("PATCD_COMPARATIVA_CANTIDAD"))
    ds.Tables.Add("PATCD_ARTICULO_23_3")
    adapter = GetAdapterArticulo23(idSolicitudPago)
    adapter.Fill(ds.Tables("PATCD_ARTICULO_23_3"))
    ds.Tables.Add("PATCR_FACTURAS_INCLUIDA")
    ' The three columns take their data types from PATCD_ARTICULO_23_3, so that table must already
    ' be filled and must return these columns. Otherwise Columns(...) gives Nothing and reading
    ' DataType throws.
    ds.Tables("PATCR_FACTURAS_INCLUIDA").Columns.Add("ID_SOLICITUD_PAGO", ds.Tables("PATCD_ARTICULO_23_3").Columns("ID_SOLICITUD_PAGO").DataType)
    ds.Tables("PATCR_FACTURAS_INCLUIDA").Columns.Add("ID_JUSTIFICANTE", ds.Tables("PATCD_ARTICULO_23_3").Columns("ID_JUSTIFICANTE").DataType)
    ds.Tables("PATCR_FACTURAS_INCLUIDA").Columns.Add("CD_LINEA_CUADRO", ds.Tables("PATCD_ARTICULO_23_3").Columns("CD_LINEA_CUADRO").DataType)
    Dim newrowFacturas As DataRow
    ' Rows with a null ID_JUSTIFICANTE are skipped and no duplicates are removed. For example,
    ' article rows with ID_JUSTIFICANTE 5, null, 5 give two rows for 5 here.
    For Each rowFacturas As DataRow In ds.Tables("PATCD_ARTICULO_23_3").Rows
      If rowFacturas("ID_JUSTIFICANTE") IsNot DBNull.Value Then
        newrowFacturas = ds.Tables("PATCR_FACTURAS_INCLUIDA").NewRow
        newrowFacturas("ID_SOLICITUD_PAGO") = rowFacturas("ID_SOLICITUD_PAGO")
        newrowFacturas("ID_JUSTIFICANTE") = rowFacturas("ID_JUSTIFICANTE")
        newrowFacturas("CD_LINEA_CUADRO") = rowFacturas("CD_LINEA_CUADRO")
        ds.Tables("PATCR_FACTURAS_INCLUIDA").Rows.Add(newrowFacturas)
      End If
    Next
    Return ds
  End Function

  ''' <summary>
  ''' Renumbers the summary concepts 163 to 170 to 260 to 267, adding 97 to each, so 165 becomes
  ''' 262. Every row with each code is changed. No target code falls in 163 to 170, so a
  ''' renumbered row is never picked up again by a later step. An exception shows its message and
  ''' is swallowed, and codes already renumbered stay changed.
  ''' </summary>
  Private Sub CambiarConceptosResumenDecr18(ByRef ds As DataSet, ByVal sTabla As String, ByVal sCampo As String)
    Try
      ' Select returns the table's own rows, so assigning r(sCampo) changes ds in place. The array
      ' is taken before the loop, so changing the filtered field does not alter which rows are
      ' visited.
      Dim rows() As DataRow = ds.Tables(sTabla).Select(sCampo + "= 163")
      For Each r As DataRow In rows : r(sCampo) = 260 : Next
      rows = ds.Tables(sTabla).Select(sCampo + "= 164")
      For Each r As DataRow In rows : r(sCampo) = 261 : Next
      rows = ds.Tables(sTabla).Select(sCampo + "= 165")
      For Each r As DataRow In rows : r(sCampo) = 262 : Next
      rows = ds.Tables(sTabla).Select(sCampo + "= 166")
      For Each r As DataRow In rows : r(sCampo) = 263 : Next
      rows = ds.Tables(sTabla).Select(sCampo + "= 167")
      For Each r As DataRow In rows : r(sCampo) = 264 : Next
      rows = ds.Tables(sTabla).Select(sCampo + "= 168")
      For Each r As DataRow In rows : r(sCampo) = 265 : Next
      rows = ds.Tables(sTabla).Select(sCampo + "= 169")
      For Each r As DataRow In rows : r(sCampo) = 266 : Next
      rows = ds.Tables(sTabla).Select(sCampo + "= 170")
      For Each r As DataRow In rows : r(sCampo) = 267 : Next

    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Any exception shows its message and is swallowed, and the method returns dsGaia with no
  ''' tables instead of the part built before the failure.
  ''' </summary>
  Public Function ObtenerGeneracionSPCalidadGAIA(ByVal idSolicitudPago As Integer) As DataSet
    ' ds is only a working set of queried and lookup tables; dsGaia is built from it and is the
    ' only thing returned.
    Dim ds As New DataSet
    Dim dsGaia As New DataSet
    Dim adapter As New OleDbDataAdapter
    Dim datMaestros As New DatosMaestros
    Dim solicitudes As New Solicitudes

    Try
      ' Same fills as ObtenerGeneracionSolicitudPago, but without the declaratives and grants
      ' tables and without the concept renumbering.
      ds.Tables.Add("PATCD_SOLICITUDES_PAGO")
      adapter = GetAdapterSolicitudPago(idSolicitudPago)
      adapter.Fill(ds.Tables("PATCD_SOLICITUDES_PAGO"))

      ds.Tables.Add("PATCD_FINANCIACION_GASTO")
      adapter = GetAdapterFinanciacionGasto(idSolicitudPago)
      adapter.Fill(ds.Tables("PATCD_FINANCIACION_GASTO"))

      ds.Tables.Add("PATCD_LISTAS_JUSTIFICANTE")
      adapter = GetAdapterListasJustificante(idSolicitudPago)
      adapter.Fill(ds.Tables("PATCD_LISTAS_JUSTIFICANTE"))

      ds.Tables.Add("PATCD_DIFERENCIA_PREVISTO")
      adapter = GetAdapterDiferenciaPrevisto(idSolicitudPago)
      adapter.Fill(ds.Tables("PATCD_DIFERENCIA_PREVISTO"))

      ds.Tables.Add("PATCD_COMPARATIVA_CANTIDAD")
      adapter = GetAdapterComparativaCantidad(idSolicitudPago)
      adapter.Fill(ds.Tables("PATCD_COMPARATIVA_CANTIDAD"))

      ds.Tables.Add("PATCD_ARTICULO_23_3")
      adapter = GetAdapterArticulo23(idSolicitudPago)
      adapter.Fill(ds.Tables("PATCD_ARTICULO_23_3"))

      'Epigrafes de trabajo
      Dim dsEpigrafes As DataSet
      ' Merge matches tables by name. Renaming the lookup's first table to this empty table's name
      ' makes its columns and rows land here, and the same renaming is done before the later
      ' merges.
      ds.Tables.Add("PATCD_EPIGRAFES_TRABAJO")
      dsEpigrafes = solicitudes.ObtenerEpigrafesTrabajo
      dsEpigrafes.Tables(0).TableName = "PATCD_EPIGRAFES_TRABAJO"
      ds.Merge(dsEpigrafes.Tables("PATCD_EPIGRAFES_TRABAJO"))
      dsEpigrafes = Nothing

      'Datos variables
      Dim Exp As String
      Dim NumTramo As String
      Dim UltimoTramo As String
      Dim TipoSolicitud As String
      Dim CodigoCuentaCliente As String
      Dim CifBeneficiario As String

      ' Only the first payment request row is read. An empty result or a DBNull in these fields
      ' throws inside CStr, and the handler below then returns no tables.
      NumTramo = CStr(ds.Tables("PATCD_SOLICITUDES_PAGO").Rows(0)("NU_PAGO"))
      UltimoTramo = CStr(ds.Tables("PATCD_SOLICITUDES_PAGO").Rows(0)("LG_ULTIMO_PAGO"))
      TipoSolicitud = CStr(ds.Tables("PATCD_SOLICITUDES_PAGO").Rows(0)("CD_TIPO_SOLICITUD_AYUDA"))
      CifBeneficiario = CStr(ds.Tables("PATCD_SOLICITUDES_PAGO").Rows(0)("TX_CIFNIF_REP"))

      Dim dsAux As New DataSet

      ' Only the first column of the first returned row is kept as the account code, and
      ' ID_SOLICITUD is put into the filter unquoted.
      dsAux = datMaestros.ObtenerDato("PATCD_SOLICITUDES", "CD_BANCO & CD_SUCURSAL & CD_DIGITO_CONTROL & CD_CUENTA_CORRIENTE", "ID_SOLICITUD=" & ds.Tables("PATCD_SOLICITUDES_PAGO").Rows(0)("ID_SOLICITUD"))
      CodigoCuentaCliente = CStr(dsAux.Tables(0).Rows(0)(0))

      dsAux = datMaestros.ObtenerConceptosResumen(2, 1, -1)
      dsAux.Tables(0).TableName = "PATCD_CONCEPTOS_RESUMEN"
      ds.Merge(dsAux.Tables("PATCD_CONCEPTOS_RESUMEN"))

      dsAux = datMaestros.ObtenerCombo("FORMA_PAGO")
      dsAux.Tables(0).TableName = "FORMA_PAGO"
      ds.Merge(dsAux.Tables("FORMA_PAGO"))

      Dim dsParam As New dsRegistro
      Dim rowNew As DataRow

      dsParam = solicitudes.ObtenerParametros

      'Cabecera
      dsGaia.Tables.Add("CABECERA")
      ' Columns added by name only are String columns. Every value written to dsGaia, including
      ' amounts, dates and counters, is therefore stored as text.
      dsGaia.Tables("CABECERA").Columns.Add("Tipo Registro")
      dsGaia.Tables("CABECERA").Columns.Add("Emisor")
      dsGaia.Tables("CABECERA").Columns.Add("CIF")
      rowNew = dsGaia.Tables("CABECERA").NewRow
      rowNew("Tipo Registro") = "SP"
      ' The header takes EMISOR and CIF from the first row of the first parameters table, so that
      ' table must have at least one row.
      rowNew("Emisor") = dsParam.Tables(0).Rows(0)("EMISOR")
      rowNew("CIF") = dsParam.Tables(0).Rows(0)("CIF")
      dsGaia.Tables("CABECERA").Rows.Add(rowNew)

      dsGaia.Tables.Add("EXPEDIENTES")
      With dsGaia.Tables("EXPEDIENTES")
        .Columns.Add("Tipo Registro")
        .Columns.Add("Lit_Expediente")
        .Columns.Add("Nombre")
        .Columns.Add("CIF")
        .Columns.Add("Tipo de Solicitud")
        .Columns.Add("Numero de solicitud")
        Dim rowExp As DataRow = ds.Tables("PATCD_SOLICITUDES_PAGO").Rows(0)
        rowNew = .NewRow
        rowNew("Tipo Registro") = "20"
        rowNew("Lit_Expediente") = rowExp("Expediente")
        ' The three name parts are joined with single spaces, so an empty second surname leaves a
        ' trailing space.
        rowNew("Nombre") = rowExp("TX_NOMBRE_REP") & " " & rowExp("TX_APELLIDO1_REP") & " " & rowExp("TX_APELLIDO2_REP")
        rowNew("CIF") = CifBeneficiario
        rowNew("Tipo de Solicitud") = TipoSolicitud
        rowNew("Numero de solicitud") = rowExp("ID_SOLICITUD")
        .Rows.Add(rowNew)
        ' Expediente must be at least 17 characters or Substring throws. Example: if characters 6
        ' to 7 are 25, 9 to 12 are 1234 and 14 to 16 are 567, Exp is 2512340567, ten characters
        ' with the 0 inserted.
        Exp = rowExp("Expediente").ToString.Substring(6, 2) & rowExp("Expediente").ToString.Substring(9, 4) & "0" & rowExp("Expediente").ToString.Substring(14, 3)
      End With

      'Obtenemos los importes del anexob1
      dsGaia.Tables.Add("ANEXO B1")
      With dsGaia.Tables("ANEXO B1")
        .Columns.Add("Tipo Registro")
        .Columns.Add("Expediente Consejeria")
        .Columns.Add("Tramo")
        .Columns.Add("Fondos propios")
        .Columns.Add("Prestamos")
        .Columns.Add("Prestaciones en especie")
        .Columns.Add("Material Propio")
        .Columns.Add("Otros")
        .Columns.Add("Subvencion capital pagado")
        .Columns.Add("Otras ayudas")
        .Columns.Add("Otras participaciones")
        .Columns.Add("Ya recibido del 280")
        .Columns.Add("IVA recuperable")
        .Columns.Add("Fecha de presentacion")
        .Columns.Add("Ultimo tramo (S/N)")
        .Columns.Add("C.I.F. Beneficiario")
        .Columns.Add("Codigo Cuenta Cliente")
        .Columns.Add("Tipo de Solicitud")

        ' Gives one row per financing row, or none if the query returned none. Every row repeats
        ' the same Exp, NumTramo, CIF, account code and request type.
        For Each dr As DataRow In ds.Tables("PATCD_FINANCIACION_GASTO").Rows
          rowNew = .NewRow
          rowNew("Tipo Registro") = "21"
          rowNew("Expediente Consejeria") = Exp
          rowNew("Tramo") = NumTramo
          rowNew("Fondos propios") = dr("NU_FONDOS_PROPIOS")
          rowNew("Prestamos") = dr("NU_PRESTAMOS")
          rowNew("Prestaciones en especie") = dr("NU_ESPECIE")
          rowNew("Material Propio") = dr("NU_MATERIAL_PROPIO")
          rowNew("Otros") = dr("NU_OTROS")
          rowNew("Subvencion capital pagado") = dr("NU_ANTICIPOS")
          rowNew("Otras ayudas") = dr("NU_OTRAS_SUBVENCION")
          rowNew("Otras participaciones") = 0
          rowNew("Ya recibido del 280") = 0
          rowNew("IVA recuperable") = dr("NU_IVA_RECUPERABLE")
          ' Today has no time part; the String column holds it as text in the current culture's
          ' date format.
          rowNew("Fecha de presentacion") = Today
          ' The string is converted back to Boolean for the comparison. "True" or a nonzero number
          ' text gives S, and "False" or "0" gives N. Other text throws, and the handler empties
          ' dsGaia.
          rowNew("Ultimo tramo (S/N)") = IIf(UltimoTramo = True, "S", "N")
          rowNew("C.I.F. Beneficiario") = CifBeneficiario
          rowNew("Codigo Cuenta Cliente") = CodigoCuentaCliente
          rowNew("Tipo de Solicitud") = TipoSolicitud

          .Rows.Add(rowNew)
        Next
      End With

      'Obtenemos los justificantes
      dsGaia.Tables.Add("JUSTIFICANTES")
      With dsGaia.Tables("JUSTIFICANTES")
        .Columns.Add("Tipo Registro")
        .Columns.Add("Expediente Consejeria")
        .Columns.Add("Tramo")
        .Columns.Add("Numero Justificante")
        .Columns.Add("N Factura")
        .Columns.Add("Emisor")
        .Columns.Add("Objeto del gasto")
        .Columns.Add("Fecha Factura")
        .Columns.Add("Importe sin iva")
        .Columns.Add("Importe iva")
        ' N Factura is a running number from 1 in the order of the justificante rows, not a stored
        ' value. The third row gets 3.
        Dim Contador As Integer = 1
        For Each dr As DataRow In ds.Tables("PATCD_LISTAS_JUSTIFICANTE").Rows
          rowNew = .NewRow
          rowNew("Tipo Registro") = "22"
          rowNew("Expediente Consejeria") = Exp
          rowNew("Tramo") = NumTramo
          rowNew("Numero Justificante") = dr("NU_JUSTIFICANTE")
          rowNew("N Factura") = Contador
          rowNew("Emisor") = dr("TX_EMISOR")
          rowNew("Objeto del gasto") = dr("TX_OBJETO_GASTO")
          rowNew("Fecha Factura") = dr("FH_JUSTIFICANTE")
          rowNew("Importe sin iva") = dr("NU_IMPORTE_SINIVA")
          rowNew("Importe iva") = 0

          .Rows.Add(rowNew)
          Contador = Contador + 1
        Next
      End With

      'Obtenemos los pagos
      dsGaia.Tables.Add("PAGOS")
      With dsGaia.Tables("PAGOS")
        .Columns.Add("Tipo Registro")
        .Columns.Add("Expediente Consejeria")
        .Columns.Add("Tramo")
        .Columns.Add("Numero Pago")
        .Columns.Add("Importe con impuestos")
        .Columns.Add("Importe iva recuperable")
        .Columns.Add("Fecha")
        .Columns.Add("Forma de Pago")
        .Columns.Add("Proveedor")
        .Columns.Add("Desc forma de Pago")
        ' Gives one PAGOS row per justificante, in the same order as JUSTIFICANTES, so both tables
        ' have the same row count.
        For Each dr As DataRow In ds.Tables("PATCD_LISTAS_JUSTIFICANTE").Rows
          rowNew = .NewRow
          rowNew("Tipo Registro") = "24"
          rowNew("Expediente Consejeria") = Exp
          rowNew("Tramo") = NumTramo
          rowNew("Numero Pago") = dr("NU_JUSTIFICANTE")
          rowNew("Importe con impuestos") = dr("NU_IMPORTE_CONIVA")
          rowNew("Importe iva recuperable") = dr("NU_IVA_RECUPERABLE")
          rowNew("Fecha") = dr("FH_FECHA_PAGO")
          rowNew("Forma de Pago") = dr("CD_TIPO_PAGO")
          Dim sProveedor As String = ""
          'Buscamos las ofertas seleccionadas del justificante
          Dim rows() As DataRow = ds.Tables("PATCD_ARTICULO_23_3").Select("ID_JUSTIFICANTE=" & dr("ID_JUSTIFICANTE"))
          If rows.Length Then
            For Each drs As DataRow In rows
              ' NU_OFERTA_SELECCION values other than 1, 2 or 3 add nothing. Example: rows
              ' selecting 1 and 3 build "A; C; ", which is trimmed below to "A; C".
              Select Case drs("NU_OFERTA_SELECCION")
                Case 1
                  sProveedor = sProveedor & drs("TX_OFERENTE1") & "; "
                Case 2
                  sProveedor = sProveedor & drs("TX_OFERENTE2") & "; "
                Case 3
                  sProveedor = sProveedor & drs("TX_OFERENTE3") & "; "
              End Select
            Next
            ' The length check keeps Substring from throwing when no row matched a case and
            ' sProveedor is still empty.
            If sProveedor.Length >= 2 AndAlso sProveedor.Substring(sProveedor.Length - 2, 2) = "; " Then
              sProveedor = sProveedor.Substring(0, sProveedor.Length - 2)
            End If
            rowNew("Proveedor") = sProveedor
          Else
            rowNew("Proveedor") = ""
          End If
          ' Every CD_TIPO_PAGO must have a FORMA_PAGO entry. Otherwise drFormaPago(0) throws, and
          ' the outer handler returns no tables.
          Dim drFormaPago() As DataRow = ds.Tables("FORMA_PAGO").Select("D_VALOR=" & dr("CD_TIPO_PAGO"))
          rowNew("Desc forma de Pago") = drFormaPago(0)("D_DESC")
          .Rows.Add(rowNew)
        Next
      End With

      'Datos de Trabajos fuera del proyecto
      dsGaia.Tables.Add("TRABAJOS")
      With dsGaia.Tables("TRABAJOS")
        .Columns.Add("Tipo Registro")
        .Columns.Add("Expediente Consejeria")
        .Columns.Add("Tramo")
        .Columns.Add("Numero Trabajo")
        .Columns.Add("Importe Previsto")
        .Columns.Add("Importe Realizado")
        .Columns.Add("Trabajos Previstos")
        .Columns.Add("Trabajos Realizados")
        .Columns.Add("Justificacion Variaciones")
        ' Numero Trabajo comes from CD_DIFERENCIA in the data, unlike the counters used for
        ' invoices and comparatives.
        For Each dr As DataRow In ds.Tables("PATCD_DIFERENCIA_PREVISTO").Rows
          rowNew = .NewRow
          rowNew("Tipo Registro") = "26"
          rowNew("Expediente Consejeria") = Exp
          rowNew("Tramo") = NumTramo
          rowNew("Numero Trabajo") = dr("CD_DIFERENCIA")
          rowNew("Importe Previsto") = dr("NU_COSTE_PREVISTO")
          rowNew("Importe Realizado") = dr("NU_COSTE_HECHO")
          rowNew("Trabajos Previstos") = dr("DS_DESCRIPCION_PREVISTO")
          rowNew("Trabajos Realizados") = dr("DS_DESCRIPCION_HECHO")
          rowNew("Justificacion Variaciones") = dr("TX_JUSTIFICACION")
          .Rows.Add(rowNew)
        Next
      End With

      'Datos comparativas de cantidad
      dsGaia.Tables.Add("COMPARATIVA")
      With dsGaia.Tables("COMPARATIVA")
        .Columns.Add("Tipo Registro")
        .Columns.Add("Expediente Consejeria")
        .Columns.Add("Tramo")
        .Columns.Add("Numero Comparativa")
        .Columns.Add("Grupo")
        .Columns.Add("Descripcion")
        .Columns.Add("Coste peticion")
        .Columns.Add("Coste realizacion")
        .Columns.Add("Volumen peticion")
        .Columns.Add("Volumen realizacion")
        .Columns.Add("Justificacion Variaciones")
        .Columns.Add("Descripcion de Grupo")
        ' This counter is separate from the JUSTIFICANTES one and restarts at 1.
        Dim Contador As Integer = 1
        For Each dr As DataRow In ds.Tables("PATCD_COMPARATIVA_CANTIDAD").Rows
          rowNew = .NewRow
          rowNew("Tipo Registro") = "27"
          rowNew("Expediente Consejeria") = Exp
          rowNew("Tramo") = NumTramo
          rowNew("Numero Comparativa") = Contador
          'Obtenemos la descripcion del epigrafe
          Dim rowEpigrafe() As DataRow = ds.Tables("PATCD_EPIGRAFES_TRABAJO").Select("CD_EPIGRAFE='" & dr("CD_EPIGRAFE") & "'")
          If rowEpigrafe.Length Then
            rowNew("Descripcion") = rowEpigrafe(0)("DS_EPIGRAFE")
          Else
            rowNew("Descripcion") = ""
          End If
          ' Grupo is "0" plus the first character of the epigraph code, so code 312 gives group
          ' 03, and the next lookup searches code "3" for the group description. An empty code
          ' makes Substring throw.
          rowNew("Grupo") = "0" & dr("CD_EPIGRAFE").ToString.Substring(0, 1)
          rowEpigrafe = ds.Tables("PATCD_EPIGRAFES_TRABAJO").Select("CD_EPIGRAFE='" & dr("CD_EPIGRAFE").ToString.Substring(0, 1) & "'")
          If rowEpigrafe.Length Then
            rowNew("Descripcion de Grupo") = rowEpigrafe(0)("DS_EPIGRAFE")
          Else
            rowNew("Descripcion de Grupo") = ""
          End If
          rowNew("Coste peticion") = dr("NU_COSTE_PETICION")
          rowNew("Coste realizacion") = dr("NU_COSTE_REALIZ")
          rowNew("Volumen peticion") = dr("NU_PETICION")
          rowNew("Volumen realizacion") = dr("NU_REALIZACIONES")
          rowNew("Justificacion Variaciones") = dr("TX_JUSTIFICACION")
          .Rows.Add(rowNew)
          Contador = Contador + 1
        Next
      End With

    Catch ex As Exception
      MessageBox.Show(ex.Message)
      dsGaia.Tables.Clear()
    End Try

    Return dsGaia
  End Function

End Class
