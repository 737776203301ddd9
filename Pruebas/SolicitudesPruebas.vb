Imports Xunit

Public Class SolicitudesPruebas

    ''' <summary>
    ''' Adds one type-2 request for "Bodegas" through the same load, edit and save path the
    ''' application uses. The type-2 dataset supplies the table schema, ObtieneSiguienteId supplies
    ''' the key and GuardarSolicitudes writes the row. When the save returns False, the assertion
    ''' message is the joined Mensajes text. It returns the Solicitudes it was given.
    ''' </summary>
    Private Shared Function NuevaSolicitud(ByVal s As DAL.Solicitudes) As DAL.Solicitudes
        Dim ds As BOL.dsSolicitudes = s.ObtenerSolicitudes(2)
        ' The id is read before the save, so in an empty database the row gets 1 and the next call
        ' gives 2.
        AnadirFila(ds.Tables(0), "ID_SOLICITUD", s.ObtieneSiguienteId(), "CD_TIPO_SOLICITUD", 2, "TX_NOMBRE_SOLICITANTE", "Bodegas", _
                   "fAlta", #3/5/2026#, "NU_IMPORTE_SOLICITADO", 1500.5)
        Assert.True(s.GuardarSolicitudes(2, ds), String.Join(" ", Mensajes))
        Return s
    End Function

    <Fact>
    Public Sub GuardaYLeeLaSolicitud()
        ' With no seed SQL the tables start empty, which is why the first id is 1.
        CrearBaseDatos()
        Dim s As New DAL.Solicitudes()
        Assert.Equal(1, s.ObtieneSiguienteId())
        NuevaSolicitud(s)
        ' Single fails unless the type and id filter of ObtenerSolicitudes(2, 1) matches exactly
        ' the row just saved.
        Dim leida As DataRow = s.ObtenerSolicitudes(2, 1).Tables(0).Rows.Cast(Of DataRow).Single()
        Assert.Equal("Bodegas", leida("TX_NOMBRE_SOLICITANTE"))
        ' The VB date literal is month/day/year, so this is 5 March 2026, read back unchanged.
        Assert.Equal(#3/5/2026#, leida("fAlta"))
        Assert.Equal(1500.5, leida("NU_IMPORTE_SOLICITADO"))
        ' Type 3 has no rows, so the first argument filters by request type.
        Assert.Empty(s.ObtenerSolicitudes(3).Tables(0).Rows)
        Assert.Equal("Bodegas", s.ObtenerSolicitud(2, 1).Tables(0).Rows(0)("TX_NOMBRE_SOLICITANTE"))
        Assert.Equal(2, s.ObtieneSiguienteId())
        ' Once a row with id 1 exists, the form that names the table and column agrees with the
        ' default form.
        Assert.Equal(2, s.ObtieneSiguienteId("PATCD_SOLICITUDES", "ID_SOLICITUD"))
        ' Passing True as the third argument gives -1 on the same table and column.
        Assert.Equal(-1, s.ObtieneSiguienteId("PATCD_SOLICITUDES", "ID_SOLICITUD", True))
        Dim parametros As BOL.dsRegistro = s.ObtenerParametros()
        ' The parameters row is written and read back through GuardarParametros and
        ' ObtenerParametros, and ObtenerEmisor then returns the EMISOR value of that same row.
        AnadirFila(parametros.Tables(0), "CIF", "B0000000", "EMISOR", "E1")
        Assert.True(s.GuardarParametros(parametros))
        Assert.Equal("B0000000", s.ObtenerParametros().Tables(0).Rows(0)("CIF"))
        Assert.Equal("E1", s.ObtenerEmisor().Tables(0).Rows(0)("EMISOR"))
    End Sub

    <Fact>
    Public Sub LaTransaccionDeshechaNoGuardaNadaYLaConfirmadaSi()
        CrearBaseDatos()
        Dim s As New DAL.Solicitudes()
        ' A fresh Solicitudes has no open transaction.
        Assert.False(s.TransaccionAbierta())
        s.AbrirTransaccion()
        Assert.True(s.TransaccionAbierta())
        NuevaSolicitud(s)
        ' False discards the work: the request saved inside the transaction is gone afterwards,
        ' and TransaccionAbierta is False again.
        s.CerrarTransaccion(False)
        Assert.False(s.TransaccionAbierta())
        Assert.Empty(s.ObtenerSolicitudes(2).Tables(0).Rows)
        ' The same sequence committed with True keeps exactly one row, so the discarded insert
        ' left nothing behind.
        s.AbrirTransaccion()
        NuevaSolicitud(s)
        s.CerrarTransaccion(True)
        Assert.Single(s.ObtenerSolicitudes(2).Tables(0).Rows)
    End Sub

    <Fact>
    Public Sub GuardaYLeeLasSeccionesDeLaSolicitud()
        CrearBaseDatos()
        Dim s As New DAL.Solicitudes()
        ' Each call hands the helper a read and a save of one section for the same keys, here
        ' request 3, so whatever the save writes the read must return.
        ComprobarGuardarYLeer(Function() s.ObtenerInfoGeneral(3), Function(ds) s.GuardarInfoGeneral(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerTitulares(3), Function(ds) s.GuardarTitulares(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerDistAnual(3, "V3"), Function(ds) s.GuardarDistAnual(ds, 3, "V3"), "NU_PORCENTAJE")
        ComprobarGuardarYLeer(Function() s.ObtenerSubvenciones(3), Function(ds) s.GuardarSubvenciones(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerInversionesGastos(3), Function(ds) s.GuardarInversionesGastos(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerInfoEconomica(3), Function(ds) s.GuardarInfoEconomica(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerResumenInversiones(3, 3), Function(ds) s.GuardarResumenInversiones(ds, 3, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerRelInversion(3, 3), Function(ds) s.GuardarRelInversion(ds, 3, 3))
        ' The earlier helper call left one relation row for request 3 and key 3. Adding a second
        ' row with ID_REL_INVERSION 4 must give two rows, and the three-key read must return only
        ' the new one.
        Dim rel As BOL.dsRelInversion = s.ObtenerRelInversion(3, 3)
        AnadirFila(rel.Tables(0), "ID_REL_INVERSION", 4, "ID_DESC_INVERSION", 4, "ID_SOLICITUD", 3)
        Assert.True(s.GuardarRelInversion(rel, 3, 3))
        Assert.Equal(4, s.ObtenerRelInversion(3, 3, 4).Tables(0).Rows.Cast(Of DataRow).Single()("ID_DESC_INVERSION"))
        Assert.Equal(2, s.ObtenerRelInversion(3, 3).Tables(0).Rows.Count)
        ' Here and for the balance, the save takes fewer keys than the read, which also filters on
        ' the extra 'V3' or 3.
        ComprobarGuardarYLeer(Function() s.ObtenerEmpleo(3, "V3"), Function(ds) s.GuardarEmpleo(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerBalance(3, "V3", 3), Function(ds) s.GuardarBalance(ds, 3, "V3"))
        ComprobarGuardarYLeer(Function() s.ObtenerInfoComercial(3, 3), Function(ds) s.GuardarInfoComercial(ds, 3, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerModeloIC(3, 3, 3), Function(ds) s.GuardarModeloIC(ds, 3, 3, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerModeloIC03(3, 3), Function(ds) s.GuardarModeloIC03(ds, 3, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerArticulo14(3, 3), Function(ds) s.GuardarArticulo14(ds, 3, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerInfoTecnica(3, 3), Function(ds) s.GuardarInfoTecnica(ds, 3, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerConstrucciones(3, 3), Function(ds) s.GuardarConstrucciones(ds, 3, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerSolInicioInv(3), Function(ds) s.GuardarSolInicioInv(ds, 3))
        ' The phases take no keys in either direction.
        ComprobarGuardarYLeer(Function() s.ObtenerFases(), Function(ds) s.GuardarFases(ds))
        ComprobarGuardarYLeer(Function() s.ObtenerDocAsociada(3), Function(ds) s.GuardarDocAsociada(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerAlegaciones(3), Function(ds) s.GuardarAlegaciones(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerInfoRLT(3), Function(ds) s.GuardarInfoRLT(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerDatosDeclarativas(3), Function(ds) s.GuardarDatosDeclarativas(ds, 3))
        ComprobarGuardarYLeer(Function() s.ObtenerDatosCriteriosValoracion(3), Function(ds) s.GuardarDatosCriteriosValoracion(ds, 3))
        ' The scores saved just above are also visible through ObtenerCriteriosValoracion, as
        ' exactly one row for request 3.
        Assert.Single(s.ObtenerCriteriosValoracion(3).Tables(0).Rows)
        ' Methods without keys go straight in with AddressOf. Only ObtenerEpigrafeCalculado is
        ' wrapped in a lambda; it also has a two-argument form, used by
        ' DaLosDatosDeLosDocumentosDeLaSolicitud.
        ComprobarGuardarYLeer(AddressOf s.ObtenerPlantillasBalance, AddressOf s.GuardarPlantillasBalance)
        ComprobarGuardarYLeer(AddressOf s.ObtenerModelosBalance, AddressOf s.GuardarModelosBalance)
        ComprobarGuardarYLeer(AddressOf s.ObtenerEpigrafeTrabajo, AddressOf s.GuardarEpigrafeTrabajo)
        ComprobarGuardarYLeer(Function() s.ObtenerEpigrafeCalculado(), AddressOf s.GuardarEpigrafeCalculado)
        ComprobarGuardarYLeer(AddressOf s.ObtenerEpigrafesBalance, AddressOf s.GuardarEpigrafesBalance)
        ' Both deletes run in one committed transaction. The reads below then expect the
        ' commercial section with its IC03 model, and the technical section with its
        ' constructions, to be empty for request 3 and key 3.
        s.AbrirTransaccion()
        Assert.True(s.BorrarAnexoComercial(3, 3))
        Assert.True(s.BorrarAnexoTecnica(3, 3))
        s.CerrarTransaccion(True)
        Assert.Empty(s.ObtenerInfoComercial(3, 3).Tables(0).Rows)
        Assert.Empty(s.ObtenerModeloIC03(3, 3).Tables(0).Rows)
        Assert.Empty(s.ObtenerInfoTecnica(3, 3).Tables(0).Rows)
        Assert.Empty(s.ObtenerConstrucciones(3, 3).Tables(0).Rows)
    End Sub

    <Fact>
    Public Sub BorraLasPuntuacionesSinPuntos()
        ' Seeds two scoring rows for request 3, one with NULL points and one with -2; the save
        ' must still delete both.
        CrearBaseDatos("INSERT INTO PATCR_BAREMA_SOL (ID_SOLICITUD, ID_CRITERIO, LG_CRITERIO, NU_PUNTOS) VALUES (3, 1, 1, NULL), (3, 2, 1, -2);")
        Dim s As New DAL.Solicitudes()
        Dim ds As BOL.DsBaremaSol = s.ObtenerDatosCriteriosValoracion(3)
        ' Delete only marks a loaded, unchanged row as Deleted and leaves it in Rows, so deleting
        ' inside this For Each does not alter the collection being walked. A row that was added
        ' and not yet accepted would be removed outright.
        For Each fila As DataRow In ds.Tables(0).Rows
            fila.Delete()
        Next
        ' The save must send both deletions to the database, so the read after it finds no rows.
        Assert.True(s.GuardarDatosCriteriosValoracion(ds, 3), String.Join(" ", Mensajes))
        Assert.Empty(s.ObtenerDatosCriteriosValoracion(3).Tables(0).Rows)
    End Sub

    <Fact>
    Public Sub GuardaUnaAlegacionSinTocarLasDeOtrosProyectos()
        ' Two appeals for request 3, told apart only by project. The path CrearBaseDatos returns
        ' is reused below to open the migration DAL on the same database.
        Dim ruta As String = CrearBaseDatos("INSERT INTO PATCD_ALEGACIONES (ID_SOLICITUD, TX_PROYECTO, TX_ALEGACIONES) VALUES (3, 'Nave', 'a'), (3, 'Granja', 'b');")
        Dim s As New DAL.Solicitudes()
        Dim ds As BOL.dsAlegaciones = s.ObtenerAlegaciones(3)
        ' Only the 'Nave' row is changed, so the save must leave 'Granja' as it was.
        ds.Tables(0).Select("TX_PROYECTO = 'Nave'")(0)("TX_ALEGACIONES") = "Cambiada"
        Assert.True(s.GuardarAlegaciones(ds, 3), String.Join(" ", Mensajes))
        Dim migracion As New DAL.Migracion(ruta, "92")
        ' The migration side reads after the first save, edits only 'Granja' and saves through its
        ' own GuardarAlegaciones.
        ds = migracion.ObtenerAlegaciones()
        ds.Tables(0).Select("TX_PROYECTO = 'Granja'")(0)("TX_ALEGACIONES") = "Migrada"
        Assert.True(migracion.GuardarAlegaciones(ds), String.Join(" ", Mensajes))
        ' Each save must keep the other's edit. OrderBy makes the comparison independent of row
        ' order, and "Granja Migrada" sorts before "Nave Cambiada".
        Assert.Equal({"Granja Migrada", "Nave Cambiada"}, s.ObtenerAlegaciones(3).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("TX_PROYECTO") & " " & r("TX_ALEGACIONES")).OrderBy(Function(t) t))
    End Sub

End Class

Public Class SolicitudesDocumentosPruebas

    ''' <summary>
    ''' One type-1 request under decree 10 with id 1, plus the lookup and detail rows the document
    ''' queries read. The request's province 22, municipality 1 and sector 3 match the lookup rows,
    ''' and each detail row points back to request 1.
    ''' </summary>
    Private Const Datos As String = _
        "INSERT INTO PATCD_SOLICITUDES (ID_SOLICITUD, CD_TIPO_SOLICITUD, CD_DECRETO, TX_NOMBRE_SOLICITANTE, CD_PROVINCIA, CD_MUNICIPIO, CD_PROVINCIA_REP, CD_MUNICIPIO_REP, CD_PROVINCIA_INV, CD_MUNICIPIO_INV, CD_SECTOR, NU_EMPLEADOS) VALUES (1, 1, 10, 'Bodegas', 22, 1, 22, 1, 22, 1, 3, 4);" & _
        "INSERT INTO DIPA_PROVINCIAS (C_PROVINCIA, D_PROVINCIA) VALUES (22, 'Huesca');" & _
        "INSERT INTO DIPA_MUNICIPIOS (C_PROVINCIA, C_MUNICIPIO, D_MUNICIPIO) VALUES (22, 1, 'Ainsa');" & _
        "INSERT INTO PATC_SECTORES (C_SECTOR_P, D_SECTOR_P) VALUES (3, 'Vino');" & _
        "INSERT INTO PATCD_MODELOS_BALANCE (CD_MODELO, DS_MODELO) VALUES ('M1', 'Normal');" & _
        "INSERT INTO PATCD_PLANTILLAS_BALANCE (CD_MODELO, CD_PLANTILLA, DS_PLANTILLA) VALUES ('M1', 1, 'Plantilla');" & _
        "INSERT INTO PATCD_EPIGRAFES_BALANCE (CD_MODELO, CD_PLANTILLA, CD_EPIGRAFE, DS_EPIGRAFE, LG_ACTIVO) VALUES ('M1', 1, 'A1', 'Activo fijo', 1);" & _
        "INSERT INTO PATCR_BALANCES_CUENTA (ID_SOLICITUD, CD_MODELO, CD_PLANTILLA, CD_EPIGRAFE, LG_ACTIVO, NU_AGNO_1) VALUES (1, 'M1', 1, 'A1', 1, 100);" & _
        "INSERT INTO PATCD_EPIGRAFES_CALCULADO (CD_MODELO, CD_PLANTILLA, CD_EPIGRAFE, CD_CODEPIGRAFE) VALUES ('M1', 1, 'A1', 'A2');" & _
        "INSERT INTO PATCD_EPIGRAFES_TRABAJO (CD_EPIGRAFE, DS_EPIGRAFE, NU_NIVEL) VALUES ('E1', 'Obra', 1);" & _
        "INSERT INTO PATCR_CONSTRUCCIONES (ID_SOLICITUD, CD_EPIGRAFE, LG_ECOLOGICO, NU_ANTES_INVERSION, NU_DESPUES_INVERSION) VALUES (1, 'E1', 0, 10, 25);" & _
        "INSERT INTO PATCD_CONCEPTOS_RESUMEN (ID_CONCEPTO, CD_TIPO_SOLICITUD, CD_DECRETO, DS_EPIGRAFE) VALUES (1, 1, 10, 'Maquinaria');" & _
        "INSERT INTO PATCR_RESUMEN_INVERSION (ID_CONCEPTO, ID_SOLICITUD, LG_ECOLOGICO, NU_SOLICITADO) VALUES (1, 1, 0, 500);" & _
        "INSERT INTO PATCD_DECLARATIVAS (ID_DECLARATIVA, DS_DECLARATIVA) VALUES (1, 'Declaro');" & _
        "INSERT INTO PATCR_DECLARATIVAS_SOLICITUD (ID_DECLARATIVA, ID_SOLICITUD, LG_DECLARATIVA) VALUES (1, 1, 1);" & _
        "INSERT INTO PATCP_CRITERIOS_BARE (ID_CRITERIO, DS_CRITERIO) VALUES (1, 'Empleo');" & _
        "INSERT INTO PATCR_BAREMA_SOL (ID_SOLICITUD, ID_CRITERIO, LG_CRITERIO, NU_PUNTOS) VALUES (1, 1, 1, 5);"

    <Fact>
    Public Sub DaLosDatosDeLosDocumentosDeLaSolicitud()
        CrearBaseDatos(Datos)
        Dim s As New DAL.Solicitudes()
        Assert.Equal("Bodegas", s.ObtenerSolicitudReport(1, 1).Tables(0).Rows(0)("TX_NOMBRE_SOLICITANTE"))
        Dim word As DataRow = s.ObtenerSolicitudWord(1).Tables(0).Rows(0)
        ' The request uses 22 and 1 for all three province and municipality pairs, so "Ainsa"
        ' shows the join works but not which pair it used.
        Assert.Equal("Ainsa", word("D_MUNICIPIO_INV"))
        Assert.Equal("Vino", word("D_SECTOR_P"))
        ' The template goes in as the string "1" here and as the integer 1 in the structure read;
        ' the amount 100 comes back as a Double.
        Assert.Equal(100.0, s.ObtenerBalanceWord(1, "M1", "1").Tables(0).Rows(0)("NU_AGNO_1"))
        Assert.Equal("Activo fijo", s.ObtenerBalanceEstructura("M1", 1).Tables(0).Rows(0)("DS_EPIGRAFE"))
        ' 15 is the seeded construction's NU_DESPUES_INVERSION 25 less its NU_ANTES_INVERSION 10.
        ' The seeded construction and summary rows both have LG_ECOLOGICO 0, the value passed as
        ' the second argument.
        Assert.Equal(15.0, s.ObtenerConstruccionesWord(1, 0).Tables(0).Rows(0)("PARTE_AFECTADA"))
        Assert.Equal("Maquinaria", s.ObtenerResumenInversionesWord(1, 0).Tables(0).Rows(0)("DS_EPIGRAFE"))
        Assert.Equal("Declaro", s.ObtenerDeclarativasReport(1).Tables(0).Rows(0)("DS_DECLARATIVA"))
        Assert.Equal("Empleo", s.ObtenerDatosCriteriosValoracionReport(1).Tables(0).Rows(0)("DS_CRITERIO"))
        Assert.Equal("Obra", s.ObtenerEpigrafesTrabajo().Tables(0).Rows(0)("DS_EPIGRAFE"))
        Assert.Equal("A2", s.ObtenerEpigrafeCalculado("M1", 1).Tables(0).Rows(0)("CD_CODEPIGRAFE"))
        ' 1 and 10 are the seeded concept's CD_TIPO_SOLICITUD and CD_DECRETO.
        Assert.Equal("Maquinaria", s.ObtenerConceptosResumen(1, 10).Tables(0).Rows(0)("DS_EPIGRAFE"))
    End Sub

    <Fact>
    Public Sub GeneraLaSolicitudYSuAnexoI()
        CrearBaseDatos(Datos)
        Dim s As New DAL.Solicitudes()
        ' The generated DataSet names its tables after the database tables, with one seeded row
        ' each for balances, constructions and declaratives.
        Dim generada As DataSet = s.ObtenerGeneracionSolicitud(1, 1)
        Assert.Equal("Bodegas", generada.Tables("PATCD_SOLICITUDES").Rows(0)("TX_NOMBRE_SOLICITANTE"))
        Assert.Single(generada.Tables("PATCR_BALANCES_CUENTA").Rows)
        Assert.Single(generada.Tables("PATCR_CONSTRUCCIONES").Rows)
        Assert.Single(generada.Tables("PATCR_DECLARATIVAS_SOLICITUD").Rows)
        Dim anexo As DataSet = s.ObtenerGeneracionAnexoI(1, 1)
        Assert.Equal("Bodegas", anexo.Tables("PATCD_SOLICITUDES").Rows(0)("TX_NOMBRE_SOLICITANTE"))
    End Sub

End Class
