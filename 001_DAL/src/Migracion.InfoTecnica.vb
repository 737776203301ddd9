' Moves rows between the shared OleDb connection conn and typed BOL datasets for six tables about
' a request: IC models, IC03 models, technical info, constructions, investment summary and related
' subsidies. Each table has a private GetAdapter builder that pairs an unfiltered SELECT with a
' positional INSERT. The public Obtener functions fill a new dataset from that SELECT. The Guardar
' functions push the dataset's table back through the INSERT and return True only when Update
' raises no error. Adapters are rebuilt on every call, and no UpdateCommand or DeleteCommand is
' attached, so only newly added rows can be saved. ObtenerInfoTecnica and the subsidy builder
' change their SELECT according to digits of a version string.
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class Migracion

    ''' <summary>
    ''' Builds the PATCD_MODELOS_IC adapter. The SELECT has no WHERE, so every row of every request
    ''' is returned. The INSERT binds its twenty ? placeholders strictly by position, so the
    ''' Parameters.Add calls below must stay in the same order as the INSERT column list. The
    ''' parameter names play no part in binding.
    ''' </summary>
    Private Function GetAdapterModeloIC() As OleDbDataAdapter
        Dim oAdapter As New OleDbDataAdapter()
        Dim selectCmd As New OleDbCommand()
        Dim insertCmd As New OleDbCommand()
        Dim deleteCmd As New OleDbCommand()
        Dim updateCmd As New OleDbCommand()

        selectCmd.CommandText = "SELECT C_MATERIA, DS_DESC_COMERCIAL, ID_SOLICITUD, LG_ECOLOGICO, LG_IC01_IC02, NU_CANTIDAD_1, NU_CANTIDAD_2, NU_CANTIDAD_3, NU_CANTIDAD_4, NU_CANTIDAD_5, NU_CANTIDAD_6, NU_CANTIDAD_TER, NU_VALOR_1, NU_VALOR_2, NU_VALOR_3, NU_VALOR_4, NU_VALOR_5, NU_VALOR_6, NU_VALOR_TER, TX_UNIDAD_MEDIDA FROM PATCD_MODELOS_IC"
        selectCmd.Connection = conn

        insertCmd.CommandText = "INSERT INTO PATCD_MODELOS_IC(C_MATERIA, DS_DESC_COMERCIAL, ID_SOLICITUD, LG_ECOLOGICO, LG_IC01_IC02, NU_CANTIDAD_1, NU_CANTIDAD_2, NU_CANTIDAD_3, NU_CANTIDAD_4, NU_CANTIDAD_5, NU_CANTIDAD_6, NU_CANTIDAD_TER, NU_VALOR_1, NU_VALOR_2, NU_VALOR_3, NU_VALOR_4, NU_VALOR_5, NU_VALOR_6, NU_VALOR_TER, TX_UNIDAD_MEDIDA) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        insertCmd.Connection = conn
        ' The last constructor argument is the DataRow column read for each row during Update.
        ' Size 0 leaves the length to the value itself, while 150 and 40 on the text columns cap
        ' how many characters are sent.
        insertCmd.Parameters.Add(New OleDbParameter("C_MATERIA", OleDbType.[Integer], 0, "C_MATERIA"))
        insertCmd.Parameters.Add(New OleDbParameter("DS_DESC_COMERCIAL", OleDbType.VarWChar, 150, "DS_DESC_COMERCIAL"))
        insertCmd.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.[Integer], 0, "ID_SOLICITUD"))
        insertCmd.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.[SmallInt], 0, "LG_ECOLOGICO"))
        insertCmd.Parameters.Add(New OleDbParameter("LG_IC01_IC02", OleDbType.[SmallInt], 0, "LG_IC01_IC02"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_CANTIDAD_1", OleDbType.[Integer], 0, "NU_CANTIDAD_1"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_CANTIDAD_2", OleDbType.[Integer], 0, "NU_CANTIDAD_2"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_CANTIDAD_3", OleDbType.[Integer], 0, "NU_CANTIDAD_3"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_CANTIDAD_4", OleDbType.[Integer], 0, "NU_CANTIDAD_4"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_CANTIDAD_5", OleDbType.[Integer], 0, "NU_CANTIDAD_5"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_CANTIDAD_6", OleDbType.[Integer], 0, "NU_CANTIDAD_6"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_CANTIDAD_TER", OleDbType.[Integer], 0, "NU_CANTIDAD_TER"))
        ' The NU_VALOR_ columns are bound as Double, while the NU_CANTIDAD_ columns above are
        ' bound as Integer.
        insertCmd.Parameters.Add(New OleDbParameter("NU_VALOR_1", OleDbType.[Double], 0, "NU_VALOR_1"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_VALOR_2", OleDbType.[Double], 0, "NU_VALOR_2"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_VALOR_3", OleDbType.[Double], 0, "NU_VALOR_3"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_VALOR_4", OleDbType.[Double], 0, "NU_VALOR_4"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_VALOR_5", OleDbType.[Double], 0, "NU_VALOR_5"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_VALOR_6", OleDbType.[Double], 0, "NU_VALOR_6"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_VALOR_TER", OleDbType.[Double], 0, "NU_VALOR_TER"))
        insertCmd.Parameters.Add(New OleDbParameter("TX_UNIDAD_MEDIDA", OleDbType.VarWChar, 40, "TX_UNIDAD_MEDIDA"))

        ' With only these two commands set, Update can insert rows in the Added state; a Modified
        ' or Deleted row would make it throw.
        oAdapter.InsertCommand = insertCmd
        oAdapter.SelectCommand = selectCmd

        Return oAdapter
    End Function

    ''' <summary>
    ''' Loads all of PATCD_MODELOS_IC03 into a new dsModeloIC03. Fill opens conn if it is closed and
    ''' returns it to its prior state afterwards. Loaded rows arrive Unchanged, so passing the same
    ''' dataset straight to GuardarModeloIC03 inserts nothing.
    ''' </summary>
    Public Function ObtenerModeloIC03() As BOL.dsModeloIC03
        Dim ds As New BOL.dsModeloIC03()
        Dim oAdapter As New OleDbDataAdapter()

        oAdapter = GetAdapterModeloIC03()
        ' Tables.Add creates an empty table with a default name. Fill writes into Tables(0), which
        ' is this new table only when the typed dataset defines no table of its own. Fill creates
        ' the columns from the SELECT result.
        ds.Tables.Add()
        oAdapter.Fill(ds.Tables(0))

        Return ds
    End Function

    ''' <summary>
    ''' Saves the dataset table whose name matches that of Tables(0), using the IC03 INSERT. Each
    ''' Added row becomes one INSERT, and the Boolean tells the caller whether the whole Update
    ''' finished.
    ''' </summary>
    Public Function GuardarModeloIC03(ByVal ds As BOL.dsModeloIC03) As Boolean

        Dim exitoTranscicionNuevaSolicitud As Boolean = False
        Dim oAdapter As New OleDbDataAdapter()

        oAdapter = GetAdapterModeloIC03()
        Try
            ' Rows inserted before a failing row are not rolled back here. Each row that succeeds
            ' is accepted, so after an error the table can hold a mix of Unchanged and still-Added
            ' rows.
            oAdapter.Update(ds, ds.Tables(0).TableName)
            exitoTranscicionNuevaSolicitud = True
        Catch ex As Exception
            ' The exception is shown to the user and swallowed, so the caller only sees False.
            MessageBox.Show(ex.Message)
        End Try

        Return exitoTranscicionNuevaSolicitud
    End Function


    ''' <summary>
    ''' Builds the PATCD_MODELOS_IC03 adapter in the same shape as the other builders. The INSERT
    ''' has twelve positional placeholders, bound in the order the parameters are added.
    ''' </summary>
    Private Function GetAdapterModeloIC03() As OleDbDataAdapter
        Dim oAdapter As New OleDbDataAdapter()
        Dim selectCmd As New OleDbCommand()
        Dim insertCmd As New OleDbCommand()

        selectCmd.CommandText = "SELECT C_MATERIA, DS_DESC_COMERCIAL, ID_SOLICITUD, LG_ECOLOGICO, NU_PORCENTAJE, NU_PRECIO_PAGADO_1, NU_PRECIO_PAGADO_2, NU_PRECIO_PAGADO_3, NU_PRECIO_PAGADO_4, TX_CALIDAD, TX_PRESENTACION, TX_UNIDAD_MEDIDA FROM PATCD_MODELOS_IC03"
        selectCmd.Connection = conn


        insertCmd.CommandText = "INSERT INTO PATCD_MODELOS_IC03(C_MATERIA, DS_DESC_COMERCIAL, ID_SOLICITUD, LG_ECOLOGICO, NU_PORCENTAJE, NU_PRECIO_PAGADO_1, NU_PRECIO_PAGADO_2, NU_PRECIO_PAGADO_3, NU_PRECIO_PAGADO_4, TX_CALIDAD, TX_PRESENTACION, TX_UNIDAD_MEDIDA) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        insertCmd.Connection = conn
        insertCmd.Parameters.Add(New OleDbParameter("C_MATERIA", OleDbType.[Integer], 0, "C_MATERIA"))
        insertCmd.Parameters.Add(New OleDbParameter("DS_DESC_COMERCIAL", OleDbType.VarWChar, 150, "DS_DESC_COMERCIAL"))
        insertCmd.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.[Integer], 0, "ID_SOLICITUD"))
        insertCmd.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.[SmallInt], 0, "LG_ECOLOGICO"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_PORCENTAJE", OleDbType.[Double], 0, "NU_PORCENTAJE"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_PRECIO_PAGADO_1", OleDbType.[Double], 0, "NU_PRECIO_PAGADO_1"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_PRECIO_PAGADO_2", OleDbType.[Double], 0, "NU_PRECIO_PAGADO_2"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_PRECIO_PAGADO_3", OleDbType.[Double], 0, "NU_PRECIO_PAGADO_3"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_PRECIO_PAGADO_4", OleDbType.[Double], 0, "NU_PRECIO_PAGADO_4"))
        ' TX_CALIDAD and TX_PRESENTACION send at most 150 characters, and TX_UNIDAD_MEDIDA at most
        ' 40.
        insertCmd.Parameters.Add(New OleDbParameter("TX_CALIDAD", OleDbType.VarWChar, 150, "TX_CALIDAD"))
        insertCmd.Parameters.Add(New OleDbParameter("TX_PRESENTACION", OleDbType.VarWChar, 150, "TX_PRESENTACION"))
        insertCmd.Parameters.Add(New OleDbParameter("TX_UNIDAD_MEDIDA", OleDbType.VarWChar, 40, "TX_UNIDAD_MEDIDA"))

        oAdapter.InsertCommand = insertCmd
        oAdapter.SelectCommand = selectCmd

        Return oAdapter
    End Function

    ''' <summary>
    ''' Picks the SELECT from the version string so that the filled table matches what that version
    ''' stores. In every branch the table keeps ID_SOLICITUD, the eight LB_ columns and
    ''' LG_ECOLOGICO, and only the date columns differ.
    ''' </summary>
    Public Function ObtenerInfoTecnica(ByVal version As String) As BOL.dsInfoTecnica
        Dim ds As New BOL.dsInfoTecnica()
        Dim oAdapter As New OleDbDataAdapter()

        oAdapter = GetAdapterInfoTecnica()
        Dim usaNuevoSelectCommand As Boolean
        ' The digit is computed before the empty check, so ObtenerPrimerDigitoVersion also
        ' receives "" or Nothing.
        Dim primeraDigitoVersion As Integer = ObtenerPrimerDigitoVersion(version)
        ' In VB, Nothing compares equal to "", so a missing version also keeps the full default
        ' SELECT built by GetAdapterInfoTecnica.
        If version = "" Then
            usaNuevoSelectCommand = False
        ElseIf primeraDigitoVersion = -1 Then
            ' This query has no FH_FASE columns, and FH_PRESUPUESTO comes from the expression now.
            ' Four LB_ columns are constants built from the SQL literal "" (written """" in VB
            ' source), which keeps those column names in the table.
            oAdapter.SelectCommand.CommandText = "SELECT  now as FH_PRESUPUESTO, ID_SOLICITUD, """" as LB_ASESORIA, """" as LB_BENEFICIOS, """" as LB_D_INV_P, LB_DESC_INSTALACION, LB_DESC_TECNICA, LB_JUSTIF_DOCUM, LB_PRESUPUESTO, """" as LB_TRAZABILIDAD, LG_ECOLOGICO FROM PATCD_INFO_TECNICA"
        ElseIf primeraDigitoVersion < 5 Then
            usaNuevoSelectCommand = True
        End If

        If usaNuevoSelectCommand Then
            ' This query reads the ten phase dates and every LB_ text except LB_TRAZABILIDAD,
            ' which is a constant. It returns no FH_PRESUPUESTO column.
            oAdapter.SelectCommand.CommandText = "SELECT FH_FASE_1_D, FH_FASE_1_H, FH_FASE_2_D, FH_FASE_2_H, FH_FASE_3_D, FH_FASE_3_H, FH_FASE_4_D, FH_FASE_4_H, FH_FASE_5_D, FH_FASE_5_H, " & _
                " ID_SOLICITUD, LB_ASESORIA, LB_BENEFICIOS, LB_D_INV_P, LB_DESC_INSTALACION, LB_DESC_TECNICA, LB_JUSTIF_DOCUM, LB_PRESUPUESTO, """" as LB_TRAZABILIDAD, LG_ECOLOGICO FROM PATCD_INFO_TECNICA"
        End If

        ds.Tables.Add()
        oAdapter.Fill(ds.Tables(0))

        Return ds
    End Function


    ''' <summary>
    ''' Builds a fresh adapter, so the version used in ObtenerInfoTecnica has no effect here. The
    ''' INSERT always binds all 21 columns of the default layout.
    ''' </summary>
    Public Function GuardarInfoTecnica(ByVal ds As BOL.dsInfoTecnica) As Boolean

        Dim exitoTranscicionNuevaSolicitud As Boolean = False
        Dim oAdapter As New OleDbDataAdapter()

        oAdapter = GetAdapterInfoTecnica()
        Try
            oAdapter.Update(ds, ds.Tables(0).TableName)
            exitoTranscicionNuevaSolicitud = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return exitoTranscicionNuevaSolicitud
    End Function

    ''' <summary>
    ''' Default adapter for PATCD_INFO_TECNICA with every column. ObtenerInfoTecnica may replace its
    ''' SELECT text but keeps the INSERT built here, whose 21 placeholders follow the order of the
    ''' parameters below.
    ''' </summary>
    Private Function GetAdapterInfoTecnica() As OleDbDataAdapter
        Dim oAdapter As New OleDbDataAdapter()
        Dim selectCmd As New OleDbCommand()
        Dim insertCmd As New OleDbCommand()

        selectCmd.CommandText = "SELECT FH_FASE_1_D, FH_FASE_1_H, FH_FASE_2_D, FH_FASE_2_H, FH_FASE_3_D, FH_FASE_3_H, FH_FASE_4_D, FH_FASE_4_H, FH_FASE_5_D, FH_FASE_5_H, FH_PRESUPUESTO, ID_SOLICITUD, LB_ASESORIA, LB_BENEFICIOS, LB_D_INV_P, LB_DESC_INSTALACION, LB_DESC_TECNICA, LB_JUSTIF_DOCUM, LB_PRESUPUESTO, LB_TRAZABILIDAD, LG_ECOLOGICO FROM PATCD_INFO_TECNICA"
        selectCmd.Connection = conn


        insertCmd.CommandText = "INSERT INTO PATCD_INFO_TECNICA(FH_FASE_1_D, FH_FASE_1_H, FH_FASE_2_D, FH_FASE_2_H, FH_FASE_3_D, FH_FASE_3_H, FH_FASE_4_D, FH_FASE_4_H, FH_FASE_5_D, FH_FASE_5_H, FH_PRESUPUESTO, ID_SOLICITUD, LB_ASESORIA, LB_BENEFICIOS, LB_D_INV_P, LB_DESC_INSTALACION, LB_DESC_TECNICA, LB_JUSTIF_DOCUM, LB_PRESUPUESTO, LB_TRAZABILIDAD, LG_ECOLOGICO) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        insertCmd.Connection = conn
        ' The FH_ dates are bound as DBDate, an OLE DB type that carries a date without a time of
        ' day.
        insertCmd.Parameters.Add(New OleDbParameter("FH_FASE_1_D", OleDbType.[DBDate], 0, "FH_FASE_1_D"))
        insertCmd.Parameters.Add(New OleDbParameter("FH_FASE_1_H", OleDbType.[DBDate], 0, "FH_FASE_1_H"))
        insertCmd.Parameters.Add(New OleDbParameter("FH_FASE_2_D", OleDbType.[DBDate], 0, "FH_FASE_2_D"))
        insertCmd.Parameters.Add(New OleDbParameter("FH_FASE_2_H", OleDbType.[DBDate], 0, "FH_FASE_2_H"))
        insertCmd.Parameters.Add(New OleDbParameter("FH_FASE_3_D", OleDbType.[DBDate], 0, "FH_FASE_3_D"))
        insertCmd.Parameters.Add(New OleDbParameter("FH_FASE_3_H", OleDbType.[DBDate], 0, "FH_FASE_3_H"))
        insertCmd.Parameters.Add(New OleDbParameter("FH_FASE_4_D", OleDbType.[DBDate], 0, "FH_FASE_4_D"))
        insertCmd.Parameters.Add(New OleDbParameter("FH_FASE_4_H", OleDbType.[DBDate], 0, "FH_FASE_4_H"))
        insertCmd.Parameters.Add(New OleDbParameter("FH_FASE_5_D", OleDbType.[DBDate], 0, "FH_FASE_5_D"))
        insertCmd.Parameters.Add(New OleDbParameter("FH_FASE_5_H", OleDbType.[DBDate], 0, "FH_FASE_5_H"))
        insertCmd.Parameters.Add(New OleDbParameter("FH_PRESUPUESTO", OleDbType.[DBDate], 0, "FH_PRESUPUESTO"))
        insertCmd.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.[Integer], 0, "ID_SOLICITUD"))
        ' Size 0 on the LB_ text columns sets no length cap, so the whole string in the row is
        ' sent.
        insertCmd.Parameters.Add(New OleDbParameter("LB_ASESORIA", OleDbType.VarWChar, 0, "LB_ASESORIA"))
        insertCmd.Parameters.Add(New OleDbParameter("LB_BENEFICIOS", OleDbType.VarWChar, 0, "LB_BENEFICIOS"))
        insertCmd.Parameters.Add(New OleDbParameter("LB_D_INV_P", OleDbType.VarWChar, 0, "LB_D_INV_P"))
        insertCmd.Parameters.Add(New OleDbParameter("LB_DESC_INSTALACION", OleDbType.VarWChar, 0, "LB_DESC_INSTALACION"))
        insertCmd.Parameters.Add(New OleDbParameter("LB_DESC_TECNICA", OleDbType.VarWChar, 0, "LB_DESC_TECNICA"))
        insertCmd.Parameters.Add(New OleDbParameter("LB_JUSTIF_DOCUM", OleDbType.VarWChar, 0, "LB_JUSTIF_DOCUM"))
        insertCmd.Parameters.Add(New OleDbParameter("LB_PRESUPUESTO", OleDbType.VarWChar, 0, "LB_PRESUPUESTO"))
        insertCmd.Parameters.Add(New OleDbParameter("LB_TRAZABILIDAD", OleDbType.VarWChar, 0, "LB_TRAZABILIDAD"))
        insertCmd.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.[SmallInt], 0, "LG_ECOLOGICO"))

        oAdapter.InsertCommand = insertCmd
        oAdapter.SelectCommand = selectCmd

        Return oAdapter
    End Function

    ''' <summary>
    ''' Loads every row of PATCR_CONSTRUCCIONES, for all requests, into a new dsConstrucciones. It
    ''' uses the same Tables.Add and Fill steps as the other Obtener functions.
    ''' </summary>
    Public Function ObtenerConstrucciones() As BOL.dsConstrucciones
        Dim ds As New BOL.dsConstrucciones()
        Dim oAdapter As New OleDbDataAdapter()

        oAdapter = GetAdapterConstrucciones()
        ds.Tables.Add()
        oAdapter.Fill(ds.Tables(0))

        Return ds
    End Function

    ''' <summary>
    ''' Returns True when Update finishes. Only Added rows are inserted, and any error is shown to
    ''' the user and turned into False.
    ''' </summary>
    Public Function GuardarConstrucciones(ByVal ds As BOL.dsConstrucciones) As Boolean

        Dim exitoTranscicionNuevaSolicitud As Boolean = False
        Dim oAdapter As New OleDbDataAdapter()

        oAdapter = GetAdapterConstrucciones()
        Try
            oAdapter.Update(ds, ds.Tables(0).TableName)
            exitoTranscicionNuevaSolicitud = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return exitoTranscicionNuevaSolicitud
    End Function

    ''' <summary>
    ''' Builds the PATCR_CONSTRUCCIONES adapter with a five-placeholder INSERT. Only the select and
    ''' insert commands are attached to the adapter.
    ''' </summary>
    Private Function GetAdapterConstrucciones() As OleDbDataAdapter
        Dim oAdapter As New OleDbDataAdapter()
        Dim selectCmd As New OleDbCommand()
        Dim insertCmd As New OleDbCommand()
        Dim deleteCmd As New OleDbCommand()
        Dim updateCmd As New OleDbCommand()

        ' The vbCr joined into the query text acts as whitespace between LG_ECOLOGICO, and the
        ' next column name, so the column list reads as one.
        selectCmd.CommandText = "SELECT CD_EPIGRAFE, ID_SOLICITUD, LG_ECOLOGICO," & _
                    vbCr & " NU_ANTES_INVERSION, NU_DESPUES_INVERSION FROM PATCR_CONSTRUCCIONES"
        selectCmd.Connection = conn


        insertCmd.CommandText = "INSERT INTO PATCR_CONSTRUCCIONES(CD_EPIGRAFE, ID_SOLICITUD, LG_ECOLOGICO, NU_ANTES_INVERSION, NU_DESPUES_INVERSION) VALUES (?, ?, ?, ?, ?)"
        insertCmd.Connection = conn
        ' CD_EPIGRAFE sends at most 5 characters.
        insertCmd.Parameters.Add(New OleDbParameter("CD_EPIGRAFE", OleDbType.VarWChar, 5, "CD_EPIGRAFE"))
        insertCmd.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.[Integer], 0, "ID_SOLICITUD"))
        insertCmd.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.[SmallInt], 0, "LG_ECOLOGICO"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_ANTES_INVERSION", OleDbType.[Double], 0, "NU_ANTES_INVERSION"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_DESPUES_INVERSION", OleDbType.[Double], 0, "NU_DESPUES_INVERSION"))

        oAdapter.InsertCommand = insertCmd
        oAdapter.SelectCommand = selectCmd

        Return oAdapter
    End Function

    ''' <summary>
    ''' Loads every row of PATCR_RESUMEN_INVERSION into a new dsResumenInv, using the shared
    ''' Tables.Add and Fill pattern.
    ''' </summary>
    Public Function ObtenerResumenInversiones() As BOL.dsResumenInv
        Dim ds As New BOL.dsResumenInv()
        Dim oAdapter As New OleDbDataAdapter()

        oAdapter = GetAdapterResumenInversiones()
        ds.Tables.Add()
        oAdapter.Fill(ds.Tables(0))

        Return ds
    End Function

    ''' <summary>
    ''' Inserts the Added rows of the matching table through the investment-summary INSERT. An error
    ''' is shown to the user and reported to the caller as False.
    ''' </summary>
    Public Function GuardarResumenInversiones(ByVal ds As BOL.dsResumenInv) As Boolean

        Dim exitoTranscicionNuevaSolicitud As Boolean = False
        Dim oAdapter As New OleDbDataAdapter()

        oAdapter = GetAdapterResumenInversiones()
        Try
            oAdapter.Update(ds, ds.Tables(0).TableName)
            exitoTranscicionNuevaSolicitud = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return exitoTranscicionNuevaSolicitud
    End Function

    ''' <summary>
    ''' Builds the PATCR_RESUMEN_INVERSION adapter. The six INSERT placeholders are bound in the
    ''' order the parameters are added.
    ''' </summary>
    Private Function GetAdapterResumenInversiones() As OleDbDataAdapter
        Dim oAdapter As New OleDbDataAdapter()
        Dim selectCmd As New OleDbCommand()
        Dim insertCmd As New OleDbCommand()

        selectCmd.CommandText = "SELECT ID_CONCEPTO, ID_SOLICITUD, LG_ECOLOGICO," & _
                    vbCr & " NU_ADMITIDO_SSCC, NU_DELEGACION, NU_SOLICITADO FROM PATCR_RESUMEN_INVERSION"
        selectCmd.Connection = conn


        insertCmd.CommandText = "INSERT INTO PATCR_RESUMEN_INVERSION(ID_CONCEPTO, ID_SOLICITUD, LG_ECOLOGICO, NU_ADMITIDO_SSCC, NU_DELEGACION, NU_SOLICITADO) VALUES (?, ?, ?, ?, ?, ?)"
        insertCmd.Connection = conn
        ' ID_CONCEPTO is bound as Double, unlike ID_SOLICITUD, which is bound as Integer.
        insertCmd.Parameters.Add(New OleDbParameter("ID_CONCEPTO", OleDbType.[Double], 0, "ID_CONCEPTO"))
        insertCmd.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.[Integer], 0, "ID_SOLICITUD"))
        insertCmd.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.[SmallInt], 0, "LG_ECOLOGICO"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_ADMITIDO_SSCC", OleDbType.[Double], 0, "NU_ADMITIDO_SSCC"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_DELEGACION", OleDbType.[Double], 0, "NU_DELEGACION"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_SOLICITADO", OleDbType.[Double], 0, "NU_SOLICITADO"))

        oAdapter.InsertCommand = insertCmd
        oAdapter.SelectCommand = selectCmd

        Return oAdapter
    End Function

    ''' <summary>
    ''' Loads every row of PATCD_SUBVENCIONES_RELACIONADA. The columns depend on the version read
    ''' inside GetAdapterSubvenciones, because this function takes no version argument.
    ''' </summary>
    Public Function ObtenerSubvenciones() As BOL.dsSubvenciones
        Dim ds As New BOL.dsSubvenciones()
        Dim oAdapter As New OleDbDataAdapter()

        oAdapter = GetAdapterSubvenciones()
        ds.Tables.Add()
        oAdapter.Fill(ds.Tables(0))

        Return ds
    End Function

    ''' <summary>
    ''' Inserts the Added subsidy rows. Any error is shown to the user and reported as False.
    ''' </summary>
    Public Function GuardarSubvenciones(ByVal ds As BOL.dsSubvenciones) As Boolean

        Dim exitoTranscicionNuevaSolicitud As Boolean = False
        Dim oAdapter As New OleDbDataAdapter()

        oAdapter = GetAdapterSubvenciones()
        Try
            oAdapter.Update(ds, ds.Tables(0).TableName)
            exitoTranscicionNuevaSolicitud = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return exitoTranscicionNuevaSolicitud
    End Function

    ''' <summary>
    ''' LG_MINIMIS is read from the table only when the first version digit is above 8, or is 8
    ''' and the second is 6 or more. In every other case it is returned as 0 under the same name.
    ''' The second digit matters only when the first digit is 8, so a first digit of 9 with a
    ''' second digit of 2 reads the column.
    ''' </summary>
    Private Function GetAdapterSubvenciones() As OleDbDataAdapter
        Dim oAdapter As New OleDbDataAdapter()
        Dim selectCmd As New OleDbCommand()
        Dim insertCmd As New OleDbCommand()

        ' Both digits come from Version through the helper functions. A first digit below 8,
        ' including the -1 that ObtenerInfoTecnica also checks for, falls to the outer Else
        ' branch.
        Dim primeraDigitoVersion As Integer = ObtenerPrimerDigitoVersion(Version)
        Dim segundoDigitoVersion As Integer = ObtenerSegundoDigitoVersion(Version)

        If primeraDigitoVersion >= 8 Then
            ' Example: digits 8 and 5 pass the first test but fail both parts of this one, so the
            ' constant 0 query is used. Digits 8 and 6 read the real column.
            If primeraDigitoVersion > 8 OrElse segundoDigitoVersion >= 6 Then
                selectCmd.CommandText = "SELECT FH_SOLICITADA_APROBADA, ID_SOLICITUD, ID_SUBVENCION, NU_IMPORTE, TX_OTRA_ADMINISTRACION, TX_SOLICITADA_APROBADA, LG_MINIMIS FROM PATCD_SUBVENCIONES_RELACIONADA"
            Else
                selectCmd.CommandText = "SELECT FH_SOLICITADA_APROBADA, ID_SOLICITUD, ID_SUBVENCION, NU_IMPORTE, TX_OTRA_ADMINISTRACION, TX_SOLICITADA_APROBADA, 0 as  LG_MINIMIS FROM PATCD_SUBVENCIONES_RELACIONADA"
            End If
        Else
            selectCmd.CommandText = "SELECT FH_SOLICITADA_APROBADA, ID_SOLICITUD, ID_SUBVENCION, NU_IMPORTE, TX_OTRA_ADMINISTRACION, TX_SOLICITADA_APROBADA, 0 as  LG_MINIMIS  FROM PATCD_SUBVENCIONES_RELACIONADA"
        End If

        selectCmd.Connection = conn


        ' The INSERT always writes LG_MINIMIS, whichever SELECT was chosen, so rows loaded with
        ' the constant 0 save 0 into that column.
        insertCmd.CommandText = "INSERT INTO PATCD_SUBVENCIONES_RELACIONADA(FH_SOLICITADA_APROBADA, ID_SOLICITUD, ID_SUBVENCION, NU_IMPORTE, TX_OTRA_ADMINISTRACION, TX_SOLICITADA_APROBADA, LG_MINIMIS) VALUES (?, ?, ?, ?, ?, ?, ?)"
        insertCmd.Connection = conn
        insertCmd.Parameters.Add(New OleDbParameter("FH_SOLICITADA_APROBADA", OleDbType.[DBDate], 0, "FH_SOLICITADA_APROBADA"))
        insertCmd.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.[Integer], 0, "ID_SOLICITUD"))
        insertCmd.Parameters.Add(New OleDbParameter("ID_SUBVENCION", OleDbType.[Integer], 0, "ID_SUBVENCION"))
        ' NU_IMPORTE uses the long constructor: Double, size 11, input only, not nullable,
        ' precision 11 and scale 2. The value is read from the row's Current version, with no
        ' preset value.
        insertCmd.Parameters.Add(New OleDbParameter("NU_IMPORTE", OleDbType.[Double], 11, _
                    System.Data.ParameterDirection.Input, False, CType(11, Byte), _
                    CType(2, Byte), "NU_IMPORTE", System.Data.DataRowVersion.Current, Nothing))
        insertCmd.Parameters.Add(New OleDbParameter("TX_OTRA_ADMINISTRACION", OleDbType.VarWChar, 150, "TX_OTRA_ADMINISTRACION"))
        ' TX_SOLICITADA_APROBADA sends a single character.
        insertCmd.Parameters.Add(New OleDbParameter("TX_SOLICITADA_APROBADA", OleDbType.VarWChar, 1, "TX_SOLICITADA_APROBADA"))
        ' LG_MINIMIS is bound as Integer, while the LG_ECOLOGICO flags in the other builders are
        ' bound as SmallInt.
        insertCmd.Parameters.Add(New OleDbParameter("LG_MINIMIS", OleDbType.[Integer], 0, "LG_MINIMIS"))

        oAdapter.InsertCommand = insertCmd
        oAdapter.SelectCommand = selectCmd

        Return oAdapter
    End Function

End Class
