Imports Xunit

Public Class DatosMaestrosPruebas

    <Fact>
    Public Sub LeeLasListasDeConsulta()
        ' Each lookup table gets one row. An 'OTRO' domain row sits beside FORMA_PAGO to show that
        ' ObtenerCombo filters by N_DOM, and the two PATC_DECRETOS values are inserted as '10'
        ' then '9'.
        CrearBaseDatos("INSERT INTO PATC_VALORES_DOMINIO (N_DOM, D_VALOR, D_DESC) VALUES ('FORMA_PAGO', '1', 'Transferencia'), ('OTRO', '2', 'Otra'), ('PATC_DECRETOS', '10', 'D10'), ('PATC_DECRETOS', '9', 'D9');" & _
                       "INSERT INTO DIPAD_CRAE (CD_CRAE, TX_CRAE) VALUES ('0110', 'Cereales');" & _
                       "INSERT INTO PATC_SECTORES (C_SECTOR_P, D_SECTOR_P) VALUES (3, 'Vino');" & _
                       "INSERT INTO PATC_FORMAS_JURIDICAS (C_FORMA_JURIDICA, D_FORMA_JURIDICA) VALUES (1, 'Cooperativa');" & _
                       "INSERT INTO DIPA_BANCOS (C_BANCO, D_BANCO, L_ACTIVO) VALUES ('2100', 'Caja', 'S');" & _
                       "INSERT INTO DIPA_CNAE (C_CNAE, C_SECTOR, D_CNAE) VALUES ('1102', 3, 'Vinos');" & _
                       "INSERT INTO GRIA_MATERIAS (C_MATERIA, D_MATERIA) VALUES (7, 'Uva');" & _
                       "INSERT INTO PATC_MUNICIPIOS_AZUCAR (D_VALOR, N_VALOR, D_DESC) VALUES ('Ainsa', 1, 'Huesca');" & _
                       "INSERT INTO DIPA_DOCUMENTOS (C_DOCUMENTO, D_DOCUMENTO) VALUES (5, 'Escritura');")
        Dim dm As New DAL.DatosMaestros()
        Dim combo As DataTable = dm.ObtenerCombo("FORMA_PAGO").Tables(0)
        Assert.Equal(1, combo.Rows.Count)
        Assert.Equal("Transferencia", combo.Rows(0)("D_DESC"))
        ' "9" before "10" shows that combo rows are ordered by numeric value. Insertion order or
        ' text order would both put "10" first.
        Assert.Equal(New String() {"9", "10"}, dm.ObtenerCombo("PATC_DECRETOS").Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("D_VALOR"))).ToArray())
        ' ObtenerDato takes the table, the column list and a WHERE condition, which here matches
        ' the CRAE row inserted above.
        Assert.Equal("Cereales", dm.ObtenerDato("DIPAD_CRAE", "TX_CRAE", "CD_CRAE='0110'").Tables(0).Rows(0)(0))
        Assert.Equal("Cereales", dm.ObtenerCRAE().Tables(0).Rows(0)("TX_CRAE"))
        Assert.Equal("Vino", dm.ObtenerSector().Tables(0).Rows(0)("D_SECTOR_P"))
        Assert.Equal("Cooperativa", dm.ObtenerFormaJuridica().Tables(0).Rows(0)("D_FORMA_JURIDICA"))
        Assert.Equal("Caja", dm.ObtenerBancos().Tables(0).Rows(0)("D_BANCO"))
        Assert.Equal("Vinos", dm.ObtenerCNAE().Tables(0).Rows(0)("D_CNAE"))
        Assert.Equal("Uva", dm.ObtenerMateria().Tables(0).Rows(0)("D_MATERIA"))
        Assert.Equal("Huesca", dm.ObtenerMunicipiosAzucar().Tables(0).Rows(0)("D_DESC"))
        Assert.Equal("Escritura", dm.ObtenerDocumentos().Tables(0).Rows(0)("D_DOCUMENTO"))
    End Sub

    <Fact>
    Public Sub GuardaLasTablasMaestras()
        CrearBaseDatos()
        Dim dm As New DAL.DatosMaestros()
        ' Each pair runs the full cycle of ComprobarGuardarYLeer on a table that starts empty:
        ' insert, reread, change one column, save again and reread.
        ComprobarGuardarYLeer(AddressOf dm.ObtenerBancos, AddressOf dm.GuardarBancos)
        ComprobarGuardarYLeer(AddressOf dm.ObtenerCNAE, AddressOf dm.GuardarCNAE)
        ' Municipalities and provinces are read through ObtenerDato with their columns named
        ' explicitly.
        ComprobarGuardarYLeer(Function() dm.ObtenerDato("DIPA_MUNICIPIOS", "C_PROVINCIA, C_MUNICIPIO, D_MUNICIPIO", ""), AddressOf dm.GuardarMunicipios)
        ComprobarGuardarYLeer(Function() dm.ObtenerDato("DIPA_PROVINCIAS", "C_PROVINCIA, D_PROVINCIA", ""), AddressOf dm.GuardarProvincias)
        ComprobarGuardarYLeer(AddressOf dm.ObtenerCRAE, AddressOf dm.GuardarCRAE)
        ComprobarGuardarYLeer(Function() dm.ObtenerMateria(), AddressOf dm.GuardarMateria)
        ComprobarGuardarYLeer(AddressOf dm.ObtenerFormaJuridica, AddressOf dm.GuardarFormaJuridica)
        ComprobarGuardarYLeer(AddressOf dm.ObtenerSector, AddressOf dm.GuardarSector)
        ComprobarGuardarYLeer(AddressOf dm.ObtenerMunicipiosAzucar, AddressOf dm.GuardarMunicipiosAzucar)
        ComprobarGuardarYLeer(AddressOf dm.ObtenerDocumentos, AddressOf dm.GuardarDocumentos)
    End Sub

    <Fact>
    Public Sub UnCambioSobreDatosYaCambiadosNoSeGuardaYSeAvisa()
        CrearBaseDatos("INSERT INTO DIPAD_CRAE (CD_CRAE, TX_CRAE) VALUES ('0110', 'Cereales');")
        Dim dm As New DAL.DatosMaestros()
        ' These are two independent copies of the same row. After the first is saved, the second
        ' still holds the old value as its original.
        Dim primero As DataSet = dm.ObtenerCRAE()
        Dim segundo As DataSet = dm.ObtenerCRAE()
        primero.Tables(0).Rows(0)("TX_CRAE") = "Trigo"
        Assert.True(dm.GuardarCRAE(primero))
        segundo.Tables(0).Rows(0)("TX_CRAE") = "Cebada"
        ' The stale copy is rejected, so GuardarCRAE returns False instead of overwriting "Trigo".
        Assert.False(dm.GuardarCRAE(segundo))
        ' The error box blocks GuardarCRAE until the background thread closes it, and that thread
        ' stores the text before closing. Exactly one message is therefore already recorded here.
        Assert.Single(Mensajes)
        Assert.Equal("Trigo", dm.ObtenerCRAE().Tables(0).Rows(0)("TX_CRAE"))
    End Sub

    <Fact>
    Public Sub ObtenerDeclarativasDevuelveLasVigentesEnLaFecha()
        CrearBaseDatos()
        Dim dm As New DAL.DatosMaestros()
        ' Type 0 is used only to get the table layout; the fresh database returns no rows.
        Dim ds As DataSet = dm.ObtenerDeclarativas(0, Today, -1)
        ' The four rows are: 1 in force with no end date, 2 repealed on 30 June 2026, 3 created in
        ' 2027, and 4 of another type.
        AnadirFila(ds.Tables(0), "ID_DECLARATIVA", 1, "CD_TIPO_SOLICITUD", 2, "DS_DECLARATIVA", "Sin derogar", "FH_CREACION", #1/1/2026#)
        AnadirFila(ds.Tables(0), "ID_DECLARATIVA", 2, "CD_TIPO_SOLICITUD", 2, "DS_DECLARATIVA", "Derogada", "FH_CREACION", #1/1/2026#, "FH_DEROGACION", #6/30/2026#)
        AnadirFila(ds.Tables(0), "ID_DECLARATIVA", 3, "CD_TIPO_SOLICITUD", 2, "DS_DECLARATIVA", "Futura", "FH_CREACION", #1/1/2027#)
        AnadirFila(ds.Tables(0), "ID_DECLARATIVA", 4, "CD_TIPO_SOLICITUD", 3, "DS_DECLARATIVA", "Otro tipo", "FH_CREACION", #1/1/2026#)
        Assert.True(dm.GuardarDeclarativas(ds))
        Dim ids = Function(fecha As Date) dm.ObtenerDeclarativas(2, fecha).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("ID_DECLARATIVA"))).ToArray()
        ' On 30 June 2026 the repealed row still counts, so the repeal date is inclusive. The next
        ' day only row 1 remains, and before 2026 no row does. Rows 3 and 4 never appear for type
        ' 2 on these dates.
        Assert.Equal(New Integer() {1, 2}, ids(#6/30/2026#))
        Assert.Equal(New Integer() {1}, ids(#7/1/2026#))
        Assert.Empty(ids(#12/31/2025#))
    End Sub

    <Fact>
    Public Sub GuardaYLeeLosCriteriosDeValoracion()
        CrearBaseDatos()
        Dim dm As New DAL.DatosMaestros()
        Dim ds As DataSet = dm.ObtenerCriteriosValoracion(0, Today, -1)
        AnadirFila(ds.Tables(0), "ID_CRITERIO", 1, "CD_TIPO_SOLICITUD", 2, "LG_PAGO", 0, "DS_CRITERIO", "Empleo")
        AnadirFila(ds.Tables(0), "ID_CRITERIO", 2, "CD_TIPO_SOLICITUD", 3, "LG_PAGO", 0, "DS_CRITERIO", "Otro")
        Assert.True(dm.GuardarCriteriosValoracion(ds))
        ' Only the type 2 criterion comes back, and Single fails if the type 3 row is included.
        ' The Report variant returns the same row through a typed dataset.
        Assert.Equal("Empleo", dm.ObtenerCriteriosValoracion(2, Today).Tables(0).Rows.Cast(Of DataRow).Single()("DS_CRITERIO"))
        Assert.Equal("Empleo", dm.ObtenerCriteriosValoracionReport(2, Today).PATCV_CRITERIOS_BAREMACION(0).DS_CRITERIO)
    End Sub

    <Fact>
    Public Sub GuardaConceptosCalificacionesYDocumentosPorTipo()
        CrearBaseDatos()
        Dim dm As New DAL.DatosMaestros()
        ' The filter arguments match RellenarFila's seed 3. Every numeric column holds 3, and the
        ' date is #1/3/2026#, which VB reads as 3 January 2026, so the saved row is the one the
        ' filtered read finds.
        ComprobarGuardarYLeer(Function() dm.ObtenerConceptosResumen(3, 3), AddressOf dm.GuardarConceptosResumen)
        ComprobarGuardarYLeer(Function() dm.ObtenerCalificacionesLaborales(), AddressOf dm.GuardarCalificacionesLaborales)
        ComprobarGuardarYLeer(Function() dm.ObtenerDocumentosSolicitud(3, #1/3/2026#), AddressOf dm.GuardarDocumentosSolicitud)
    End Sub

    <Fact>
    Public Sub GuardaLasPlantillasDeBalance()
        CrearBaseDatos()
        Dim dm As New DAL.DatosMaestros()
        ' Templates, models and headings are read without filters. The last pair filters on the
        ' same seed values as above.
        ComprobarGuardarYLeer(AddressOf dm.ObtenerPlantillasBalance, AddressOf dm.GuardarPlantillasBalance)
        ComprobarGuardarYLeer(AddressOf dm.ObtenerModelosBalance, AddressOf dm.GuardarModelosBalance)
        ComprobarGuardarYLeer(AddressOf dm.ObtenerEpigrafeTrabajo, AddressOf dm.GuardarEpigrafeTrabajo)
        ComprobarGuardarYLeer(AddressOf dm.ObtenerEpigrafeCalculado, AddressOf dm.GuardarEpigrafeCalculado)
        ComprobarGuardarYLeer(AddressOf dm.ObtenerEpigrafesBalance, AddressOf dm.GuardarEpigrafesBalance)
        ComprobarGuardarYLeer(Function() dm.ObtenerBalanceTipoSolicitud(3, 3, #1/3/2026#), AddressOf dm.GuardarBalanceTipoSolicitud)
    End Sub

End Class
