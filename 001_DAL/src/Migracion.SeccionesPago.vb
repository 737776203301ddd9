' Reads and writes seven payment-request tables over OLE DB, pairing each table with an
' OleDbDataAdapter that a private GetAdapter builder creates fresh on every call. Each builder
' binds a SELECT and a positional INSERT to conn, and only PATCD_DESC_INVERSION also gets UPDATE
' and DELETE commands. The public Obtener methods fill a new typed dataset through that adapter,
' and the Guardar methods push the caller's dataset back through Update. No adapter is cached, and
' every command shares conn, so conn must refer to a valid connection before any method here runs.
' Save failures reach the caller only as a False result, with the exception text shown in a
' message box.
Option Strict Off
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class Migracion

#Region "Datos Declarativos Pago (PATCR_DECLARATIVAS_SOLICITUD_PAGO)"

    ''' <summary>
    ''' Writes the pending changes of the first table in ds to PATCR_DECLARATIVAS_SOLICITUD_PAGO.
    ''' The adapter carries only an INSERT, so only rows in the Added state can be saved; a Modified
    ''' or Deleted row makes Update throw for lack of a command, which ends in the message box and a
    ''' False result.
    ''' </summary>
    Public Function GuardarDatosDeclarativasPago(ByVal ds As BOL.dsDeclarativas) As Boolean

        ' Stays False unless Update returns without throwing.
        Dim resultado As Boolean = False

        'Obtengo el objeto Adapter que contiene la select de los datos
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        adapter = GetAdapterDatosDeclarativasPago()

        Try
            ' Update with a table name looks for the DataTable of that name in ds, so passing the
            ' name of ds.Tables(0) makes it target the first table. Rows go one at a time, and
            ' each one that succeeds is accepted. For example, with three Added rows where the
            ' second fails, the first stays inserted and becomes Unchanged, the exception stops
            ' the loop, and the third is left Added for a later call. An empty or unchanged table
            ' sends nothing and still returns True.
            adapter.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            ' A null ds or one with no tables also fails inside the Try, at ds.Tables(0), so it
            ' ends up here too. The caller learns only False, while the user sees the exception
            ' text.
            MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function

    ''' <summary>
    ''' Builds a new adapter on each call with just SELECT and INSERT. No UpdateCommand or
    ''' DeleteCommand is set, which is what limits the save method above to Added rows.
    ''' </summary>
    Private Function GetAdapterDatosDeclarativasPago() As OleDbDataAdapter
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        Dim selectCommand As OleDbCommand = New OleDbCommand
        Dim insertCommand As OleDbCommand = New OleDbCommand

        ' Chr(13) sits between the column list and FROM and acts as whitespace in the SQL text, so
        ' the statement still parses as one SELECT.
        selectCommand.CommandText = "SELECT ID_DECLARATIVA, ID_SOLICITUD, LG_DECLARATIVA" & Chr(13) & _
                        " FROM PATCR_DECLARATIVAS_SOLICITUD_PAGO"
        selectCommand.Connection = conn

        insertCommand.CommandText = "INSERT INTO PATCR_DECLARATIVAS_SOLICITUD_PAGO(ID_DECLARATIVA, ID_SOLICITUD, LG_DECLARATIVA) VALUES (?, ?, ?)"
        insertCommand.Connection = conn
        ' OLE DB binds the ? placeholders by position, not by name, so these parameters must be
        ' added in the same order as the INSERT column list. The last argument names the DataTable
        ' column whose current value feeds each one during Update.
        insertCommand.Parameters.Add(New OleDbParameter("ID_DECLARATIVA", OleDbType.Integer, 0, "ID_DECLARATIVA"))
        insertCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        insertCommand.Parameters.Add(New OleDbParameter("LG_DECLARATIVA", OleDbType.Integer, 0, "LG_DECLARATIVA"))

        ' Only the insert and select commands are assigned; any other row state has no command to
        ' run.
        adapter.InsertCommand = insertCommand
        adapter.SelectCommand = selectCommand
        Return adapter
    End Function

#End Region

#Region "Subvenciones Pago (PATCD_SUBVENCIONES_PAGO)"

    ''' <summary>
    ''' Returns every row of PATCD_SUBVENCIONES_PAGO, since the SELECT has no WHERE. Fill leaves the
    ''' loaded rows Unchanged, so passing this dataset straight back to GuardarSubvencionesPago
    ''' inserts nothing until new rows are added.
    ''' </summary>
    Public Function ObtenerSubvencionesPago() As BOL.dsSubvenciones
        Dim ds As BOL.dsSubvenciones = New BOL.dsSubvenciones
        'Obtengo el objeto Adapter que contiene la select de los datos
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        adapter = GetAdapterSubvencionesPago()
        ' Adding a table first makes sure index 0 exists even when the dataset class defines no
        ' tables of its own; without it, ds.Tables(0) would throw on such a dataset.
        ds.Tables.Add()
        ' Fill opens conn if it is closed and restores its state afterwards. Columns missing from
        ' the target table are created from the SELECT result.
        adapter.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Saves to PATCD_SUBVENCIONES_PAGO under the same insert-only rule as the declarativas save.
    ''' Modified or deleted rows fail, and rows inserted before a failure stay written.
    ''' </summary>
    Public Function GuardarSubvencionesPago(ByVal ds As BOL.dsSubvenciones) As Boolean

        Dim resultado As Boolean = False

        'Obtengo el objeto Adapter que contiene la select de los datos
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        adapter = GetAdapterSubvencionesPago()

        Try
            adapter.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function

    ''' <summary>
    ''' Builds the adapter for PATCD_SUBVENCIONES_PAGO with six columns, using the same placeholder
    ''' and column order in the SELECT and the INSERT.
    ''' </summary>
    Private Function GetAdapterSubvencionesPago() As OleDbDataAdapter
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        Dim selectCommand As OleDbCommand = New OleDbCommand
        Dim insertCommand As OleDbCommand = New OleDbCommand

        selectCommand.CommandText = "SELECT FH_SOLICITADA_APROBADA, ID_SOLICITUD, ID_SUBVENCION, NU_IMPORTE," & _
        " TX_OTRA_ADMINISTRACION, TX_SOLICITADA_APROBADA FROM PATCD_SUBVENCIONES_PAGO"
        selectCommand.Connection = conn

        insertCommand.CommandText = "INSERT INTO PATCD_SUBVENCIONES_PAGO(FH_SOLICITADA_APROBADA, ID_SOLICITUD," & _
        " ID_SUBVENCION, NU_IMPORTE, TX_OTRA_ADMINISTRACION, TX_SOLICITADA_APROBADA) VALUES (?, ?, ?, ?, ?, ?)"
        insertCommand.Connection = conn
        ' DBDate sends the value as a date for the six-placeholder INSERT, which begins with this
        ' column.
        insertCommand.Parameters.Add(New OleDbParameter("FH_SOLICITADA_APROBADA", OleDbType.DBDate, 0, "FH_SOLICITADA_APROBADA"))
        insertCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        insertCommand.Parameters.Add(New OleDbParameter("ID_SUBVENCION", OleDbType.Integer, 0, "ID_SUBVENCION"))
        ' Uses the long constructor to declare size 11, precision 11 and scale 2. It also names
        ' DataRowVersion.Current explicitly, which is the same version the short-form parameters
        ' read by default.
        insertCommand.Parameters.Add(New OleDbParameter("NU_IMPORTE", OleDbType.Double, 11, ParameterDirection.Input, False, 11, 2, "NU_IMPORTE", DataRowVersion.Current, Nothing))
        ' Size 150 caps the text sent: for variable-length types, a longer string is cut to its
        ' first 150 characters before it reaches the server.
        insertCommand.Parameters.Add(New OleDbParameter("TX_OTRA_ADMINISTRACION", OleDbType.VarWChar, 150, "TX_OTRA_ADMINISTRACION"))
        ' Size 1 means only one character is transmitted; a value such as "SI" would be sent as
        ' "S".
        insertCommand.Parameters.Add(New OleDbParameter("TX_SOLICITADA_APROBADA", OleDbType.VarWChar, 1, "TX_SOLICITADA_APROBADA"))

        adapter.InsertCommand = insertCommand
        adapter.SelectCommand = selectCommand
        Return adapter
    End Function

#End Region

#Region "Financiación Gasto (PATCD_FINANCIACION_GASTO)"

    ''' <summary>
    ''' Loads all of PATCD_FINANCIACION_GASTO into a new dataset with no filter, following the same
    ''' add-table-then-fill steps as ObtenerSubvencionesPago.
    ''' </summary>
    Public Function ObtenerDatosFinanciacion() As BOL.dsFinanciacionGasto
        Dim ds As BOL.dsFinanciacionGasto = New BOL.dsFinanciacionGasto
        'Obtengo el objeto Adapter que contiene la select de los datos
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        adapter = GetAdapterDatosFinanciacion()
        ds.Tables.Add()
        adapter.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Insert-only save for PATCD_FINANCIACION_GASTO. Only Added rows of the first table can be
    ''' written, and any failure shows a message and returns False.
    ''' </summary>
    Public Function GuardarDatosFinanciacion(ByVal ds As BOL.dsFinanciacionGasto) As Boolean

        Dim resultado As Boolean = False

        'Obtengo el objeto Adapter que contiene la select de los datos
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        adapter = GetAdapterDatosFinanciacion()

        Try
            adapter.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function

    ''' <summary>
    ''' Builds the adapter for the nine-column PATCD_FINANCIACION_GASTO table; the rows are tied to
    ''' a request by ID_SOLICITUD_PAGO rather than ID_SOLICITUD.
    ''' </summary>
    Private Function GetAdapterDatosFinanciacion() As OleDbDataAdapter
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        Dim selectCommand As OleDbCommand = New OleDbCommand
        Dim insertCommand As OleDbCommand = New OleDbCommand

        selectCommand.CommandText = "SELECT ID_SOLICITUD_PAGO, NU_ANTICIPOS," & _
        " NU_ESPECIE, NU_FONDOS_PROPIOS, NU_IVA_RECUPERABLE," & _
        " NU_MATERIAL_PROPIO, NU_OTRAS_SUBVENCION, NU_OTROS," & _
        " NU_PRESTAMOS FROM PATCD_FINANCIACION_GASTO"
        selectCommand.Connection = conn

        insertCommand.CommandText = "INSERT INTO PATCD_FINANCIACION_GASTO(ID_SOLICITUD_PAGO," & _
        " NU_ANTICIPOS, NU_ESPECIE, NU_FONDOS_PROPIOS, NU_IVA_RECUPERABLE," & _
        " NU_MATERIAL_PROPIO, NU_OTRAS_SUBVENCION, NU_OTROS, NU_PRESTAMOS) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)"
        insertCommand.Connection = conn

        ' ID_SOLICITUD_PAGO is the only Integer; the eight amounts that follow are all Double.
        ' Together they fill the nine placeholders in the order of the INSERT column list.
        insertCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_ANTICIPOS", OleDbType.Double, 0, "NU_ANTICIPOS"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_ESPECIE", OleDbType.Double, 0, "NU_ESPECIE"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_FONDOS_PROPIOS", OleDbType.Double, 0, "NU_FONDOS_PROPIOS"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_IVA_RECUPERABLE", OleDbType.Double, 0, "NU_IVA_RECUPERABLE"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_MATERIAL_PROPIO", OleDbType.Double, 0, "NU_MATERIAL_PROPIO"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_OTRAS_SUBVENCION", OleDbType.Double, 0, "NU_OTRAS_SUBVENCION"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_OTROS", OleDbType.Double, 0, "NU_OTROS"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_PRESTAMOS", OleDbType.Double, 0, "NU_PRESTAMOS"))


        adapter.InsertCommand = insertCommand
        adapter.SelectCommand = selectCommand
        Return adapter
    End Function

#End Region

#Region "Diferencia Previsto (PATCD_DIFERENCIA_PREVISTO)"

    ''' <summary>
    ''' Loads every row of PATCD_DIFERENCIA_PREVISTO as Unchanged rows in a new dataset.
    ''' </summary>
    Public Function ObtenerDiferenciaPrevisto() As BOL.dsDiferenciaPrevisto
        Dim ds As BOL.dsDiferenciaPrevisto = New BOL.dsDiferenciaPrevisto
        'Obtengo el objeto Adapter que contiene la select de los datos
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        adapter = GetAdapterDiferenciaPrevisto()
        ds.Tables.Add()
        adapter.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Insert-only save for PATCD_DIFERENCIA_PREVISTO. A row edited after ObtenerDiferenciaPrevisto
    ''' cannot be written back through this adapter.
    ''' </summary>
    Public Function GuardarDiferenciaPrevisto(ByVal ds As BOL.dsDiferenciaPrevisto) As Boolean

        Dim resultado As Boolean = False

        'Obtengo el objeto Adapter que contiene la select de los datos
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        adapter = GetAdapterDiferenciaPrevisto()

        Try
            adapter.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function

    ''' <summary>
    ''' Builds the seven-column adapter for PATCD_DIFERENCIA_PREVISTO.
    ''' </summary>
    Private Function GetAdapterDiferenciaPrevisto() As OleDbDataAdapter
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        Dim selectCommand As OleDbCommand = New OleDbCommand
        Dim insertCommand As OleDbCommand = New OleDbCommand

        selectCommand.CommandText = "SELECT CD_DIFERENCIA, DS_DESCRIPCION_HECHO," & _
        " DS_DESCRIPCION_PREVISTO, ID_SOLICITUD_PAGO, NU_COSTE_HECHO," & _
        " NU_COSTE_PREVISTO, TX_JUSTIFICACION FROM PATCD_DIFERENCIA_PREVISTO"
        selectCommand.Connection = conn

        ' The seven placeholders match the seven parameters added below, one for one and in the
        ' same order.
        insertCommand.CommandText = "INSERT INTO PATCD_DIFERENCIA_PREVISTO(CD_DIFERENCIA," & _
        " DS_DESCRIPCION_HECHO, DS_DESCRIPCION_PREVISTO, ID_SOLICITUD_PAGO," & _
        " NU_COSTE_HECHO, NU_COSTE_PREVISTO, TX_JUSTIFICACION)" & _
        " VALUES (?, ?, ?, ?, ?, ?, ?)"
        insertCommand.Connection = conn

        insertCommand.Parameters.Add(New OleDbParameter("CD_DIFERENCIA", OleDbType.Integer, 0, "CD_DIFERENCIA"))
        ' Size 0 sets no cap for this text, so the provider takes the length from each value,
        ' unlike the fixed 150-character limits used elsewhere in this file.
        insertCommand.Parameters.Add(New OleDbParameter("DS_DESCRIPCION_HECHO", OleDbType.VarWChar, 0, "DS_DESCRIPCION_HECHO"))
        insertCommand.Parameters.Add(New OleDbParameter("DS_DESCRIPCION_PREVISTO", OleDbType.VarWChar, 0, "DS_DESCRIPCION_PREVISTO"))
        insertCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_COSTE_HECHO", OleDbType.Double, 0, "NU_COSTE_HECHO"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_COSTE_PREVISTO", OleDbType.Double, 0, "NU_COSTE_PREVISTO"))
        insertCommand.Parameters.Add(New OleDbParameter("TX_JUSTIFICACION", OleDbType.VarWChar, 0, "TX_JUSTIFICACION"))

        adapter.InsertCommand = insertCommand
        adapter.SelectCommand = selectCommand
        Return adapter
    End Function

#End Region

#Region "Comparativa Cantidad (PATCD_COMPARATIVA_CANTIDAD)"

    ''' <summary>
    ''' Loads all rows of PATCD_COMPARATIVA_CANTIDAD into a new dataset.
    ''' </summary>
    Public Function ObtenerComparativaCantidad() As BOL.dsComparativaCantidad
        Dim ds As BOL.dsComparativaCantidad = New BOL.dsComparativaCantidad
        'Obtengo el objeto Adapter que contiene la select de los datos
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        adapter = GetAdapterComparativaCantidad()
        ds.Tables.Add()
        adapter.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Insert-only save for PATCD_COMPARATIVA_CANTIDAD, with the same partial-write behaviour on
    ''' failure as the other save methods.
    ''' </summary>
    Public Function GuardarComparativaCantidad(ByVal ds As BOL.dsComparativaCantidad) As Boolean

        Dim resultado As Boolean = False

        'Obtengo el objeto Adapter que contiene la select de los datos
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        adapter = GetAdapterComparativaCantidad()

        Try
            adapter.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function

    ''' <summary>
    ''' Builds the adapter for PATCD_COMPARATIVA_CANTIDAD. NU_PETICION and NU_REALIZACIONES are sent
    ''' as Double like the cost columns.
    ''' </summary>
    Private Function GetAdapterComparativaCantidad() As OleDbDataAdapter
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        Dim selectCommand As OleDbCommand = New OleDbCommand
        Dim insertCommand As OleDbCommand = New OleDbCommand

        selectCommand.CommandText = "SELECT CD_EPIGRAFE, ID_SOLICITUD_PAGO," & _
        " NU_COSTE_PETICION, NU_COSTE_REALIZ, NU_PETICION," & _
        " NU_REALIZACIONES, TX_JUSTIFICACION FROM PATCD_COMPARATIVA_CANTIDAD"
        selectCommand.Connection = conn

        insertCommand.CommandText = "INSERT INTO PATCD_COMPARATIVA_CANTIDAD(CD_EPIGRAFE, ID_SOLICITUD_PAGO," & _
        " NU_COSTE_PETICION, NU_COSTE_REALIZ, NU_PETICION, NU_REALIZACIONES," & _
        " TX_JUSTIFICACION) VALUES (?, ?, ?, ?, ?, ?, ?)"
        insertCommand.Connection = conn

        ' CD_EPIGRAFE is bound as text capped at 5 characters, unlike the Integer code columns in
        ' the other tables; a longer code would be cut to its first five characters.
        insertCommand.Parameters.Add(New OleDbParameter("CD_EPIGRAFE", OleDbType.VarWChar, 5, "CD_EPIGRAFE"))
        insertCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_COSTE_PETICION", OleDbType.Double, 0, "NU_COSTE_PETICION"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_COSTE_REALIZ", OleDbType.Double, 0, "NU_COSTE_REALIZ"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_PETICION", OleDbType.Double, 0, "NU_PETICION"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_REALIZACIONES", OleDbType.Double, 0, "NU_REALIZACIONES"))
        insertCommand.Parameters.Add(New OleDbParameter("TX_JUSTIFICACION", OleDbType.VarWChar, 0, "TX_JUSTIFICACION"))

        adapter.InsertCommand = insertCommand
        adapter.SelectCommand = selectCommand
        Return adapter
    End Function

#End Region

#Region "Artículo (PATCD_ARTICULO_23_3)"

    ''' <summary>
    ''' Loads all rows of PATCD_ARTICULO_23_3 into a new dataset.
    ''' </summary>
    Public Function ObtenerArticulo23() As BOL.dsArticulo23
        Dim ds As BOL.dsArticulo23 = New BOL.dsArticulo23
        'Obtengo el objeto Adapter que contiene la select de los datos
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        adapter = GetAdapterArticulo23()
        ds.Tables.Add()
        adapter.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Insert-only save for PATCD_ARTICULO_23_3. Only rows in the Added state of the first table
    ''' are written.
    ''' </summary>
    Public Function GuardarArticulo23(ByVal ds As BOL.dsArticulo23) As Boolean

        Dim resultado As Boolean = False

        'Obtengo el objeto Adapter que contiene la select de los datos
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        adapter = GetAdapterArticulo23()

        Try
            adapter.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function

    ''' <summary>
    ''' Builds the twelve-column adapter for PATCD_ARTICULO_23_3, where the three importe and three
    ''' oferente columns come in parallel numbered sets.
    ''' </summary>
    Private Function GetAdapterArticulo23() As OleDbDataAdapter
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        Dim selectCommand As OleDbCommand = New OleDbCommand
        Dim insertCommand As OleDbCommand = New OleDbCommand

        selectCommand.CommandText = "SELECT CD_LINEA_CUADRO, ID_JUSTIFICANTE," & _
        " ID_SOLICITUD_PAGO, NU_IMPORTE1, NU_IMPORTE2, NU_IMPORTE3," & _
        " NU_OFERTA_SELECCION, TX_JUSTIFICACION, TX_OBJETO_GASTO," & _
        " TX_OFERENTE1, TX_OFERENTE2, TX_OFERENTE3" & _
        " FROM PATCD_ARTICULO_23_3"
        selectCommand.Connection = conn

        ' The twelve placeholders bind in this column order, and the parameter list below keeps
        ' exactly the same sequence.
        insertCommand.CommandText = "INSERT INTO PATCD_ARTICULO_23_3(CD_LINEA_CUADRO, ID_JUSTIFICANTE," & _
        " ID_SOLICITUD_PAGO, NU_IMPORTE1, NU_IMPORTE2, NU_IMPORTE3, NU_OFERTA_SELECCION," & _
        " TX_JUSTIFICACION, TX_OBJETO_GASTO, TX_OFERENTE1, TX_OFERENTE2, TX_OFERENTE3)" & _
        " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        insertCommand.Connection = conn

        insertCommand.Parameters.Add(New OleDbParameter("CD_LINEA_CUADRO", OleDbType.Integer, 0, "CD_LINEA_CUADRO"))
        insertCommand.Parameters.Add(New OleDbParameter("ID_JUSTIFICANTE", OleDbType.Integer, 0, "ID_JUSTIFICANTE"))
        insertCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD_PAGO", OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_IMPORTE1", OleDbType.Double, 0, "NU_IMPORTE1"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_IMPORTE2", OleDbType.Double, 0, "NU_IMPORTE2"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_IMPORTE3", OleDbType.Double, 0, "NU_IMPORTE3"))
        ' NU_OFERTA_SELECCION goes as a 16-bit SmallInt rather than the 32-bit Integer used for
        ' the ID columns.
        insertCommand.Parameters.Add(New OleDbParameter("NU_OFERTA_SELECCION", OleDbType.SmallInt, 0, "NU_OFERTA_SELECCION"))
        insertCommand.Parameters.Add(New OleDbParameter("TX_JUSTIFICACION", OleDbType.VarWChar, 0, "TX_JUSTIFICACION"))
        ' The object description and the three oferente names are each capped at 150 characters,
        ' while TX_JUSTIFICACION above has no set size.
        insertCommand.Parameters.Add(New OleDbParameter("TX_OBJETO_GASTO", OleDbType.VarWChar, 150, "TX_OBJETO_GASTO"))
        insertCommand.Parameters.Add(New OleDbParameter("TX_OFERENTE1", OleDbType.VarWChar, 150, "TX_OFERENTE1"))
        insertCommand.Parameters.Add(New OleDbParameter("TX_OFERENTE2", OleDbType.VarWChar, 150, "TX_OFERENTE2"))
        insertCommand.Parameters.Add(New OleDbParameter("TX_OFERENTE3", OleDbType.VarWChar, 150, "TX_OFERENTE3"))

        adapter.InsertCommand = insertCommand
        adapter.SelectCommand = selectCommand
        Return adapter
    End Function

#End Region

#Region "Inversiones Gastos (PATCD_DESC_INVERSION)"

    'Seleccionar toda la entidad
    Public Function ObtenerInversionesGastos() As BOL.dsDesInversion
        ' The returned rows are Unchanged, so later edits or deletions made on them mark rows that
        ' GuardarInversionesGastos can write back through its update and delete commands.
        Dim ds As BOL.dsDesInversion = New BOL.dsDesInversion
        'Obtengo el objeto Adapter que contiene la select de los datos
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        adapter = GetAdapterInversionesGastos()
        ds.Tables.Add()
        adapter.Fill(ds.Tables(0))
        Return ds
    End Function

    'Guardar toda la entidad
    Public Function GuardarInversionesGastos(ByVal ds As BOL.dsDesInversion) As Boolean

        ' This is the only save in the file whose adapter has all four commands, so Added,
        ' Modified and Deleted rows of the first table are all written. A failure part-way still
        ' leaves earlier rows committed and accepted.
        Dim resultado As Boolean = False

        'Obtengo el objeto Adapter que contiene la select de los datos
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        adapter = GetAdapterInversionesGastos()

        Try
            adapter.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function

    'Obtiene el adaptador para PATCD_DESC_INVERSION
    Private Function GetAdapterInversionesGastos() As OleDbDataAdapter
        ' Beyond SELECT and INSERT, this builder also creates UPDATE and DELETE commands keyed on
        ' the pair ID_SOLICITUD and ID_DESC_INVERSION.
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        Dim selectCommand As OleDbCommand = New OleDbCommand
        Dim insertCommand As OleDbCommand = New OleDbCommand
        Dim updateCommand As OleDbCommand = New OleDbCommand
        Dim deleteCommand As OleDbCommand = New OleDbCommand

        ' The trailing space after the table name does not change the statement.
        selectCommand.CommandText = "SELECT ID_SOLICITUD, ID_DESC_INVERSION, TX_INVERSION, NU_UNIDAD, NU_PVP, NU_IMPORTE, NU_AGNO FROM " & _
                        "PATCD_DESC_INVERSION "
        selectCommand.Connection = conn

        ' The INSERT lists ID_DESC_INVERSION before ID_SOLICITUD, the reverse of the SELECT. The
        ' parameters below follow the INSERT order, since binding is by position.
        insertCommand.CommandText = "INSERT INTO PATCD_DESC_INVERSION(ID_DESC_INVERSION, ID_SOLICITUD, TX_INVERSION, NU_UNIDAD, NU_PVP, NU_IMPORTE, NU_AGNO) VALUES (?, ?, ?, ?, ?, ?, ?)"
        insertCommand.Connection = conn
        insertCommand.Parameters.Add(New OleDbParameter("ID_DESC_INVERSION", OleDbType.Integer, 0, "ID_DESC_INVERSION"))
        insertCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        insertCommand.Parameters.Add(New OleDbParameter("TX_INVERSION", OleDbType.VarWChar, 0, "TX_INVERSION"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_UNIDAD", OleDbType.Integer, 0, "NU_UNIDAD"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_PVP", OleDbType.Double, 0, "NU_PVP"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_IMPORTE", OleDbType.Double, 0, "NU_IMPORTE"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_AGNO", OleDbType.Integer, 0, "NU_AGNO"))

        ' The five SET placeholders come first and take the row's current values. The two WHERE
        ' placeholders come after them and locate the row by its key.
        updateCommand.CommandText = "UPDATE PATCD_DESC_INVERSION SET TX_INVERSION = ?,  NU_UNIDAD = ?, NU_PVP = ?, NU_IMPORTE = ?, NU_AGNO = ? WHERE (ID_SOLICITUD = ?) AND (ID_DESC_INVERSION = ?) "
        updateCommand.Connection = conn

        updateCommand.Parameters.Add(New OleDbParameter("TX_INVERSION", OleDbType.VarWChar, 0, "TX_INVERSION"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_UNIDAD", OleDbType.Integer, 0, "NU_UNIDAD"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_PVP", OleDbType.Double, 0, "NU_PVP"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_IMPORTE", OleDbType.Double, 0, "NU_IMPORTE"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_AGNO", OleDbType.Integer, 0, "NU_AGNO"))
        ' These two key parameters carry the row's original values. If a row's ID_SOLICITUD or
        ' ID_DESC_INVERSION is edited in the dataset, the WHERE still looks for the key stored in
        ' the table.
        updateCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, 0, 0, "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("ID_DESC_INVERSION", OleDbType.Integer, 0, ParameterDirection.Input, False, 0, 0, "ID_DESC_INVERSION", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_TX_INVERSION", OleDbType.VarWChar, 0, ParameterDirection.Input, False, 0, 0, "TX_INVERSION", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_UNIDAD", OleDbType.Integer, 0, ParameterDirection.Input, False, 0, 0, "NU_UNIDAD", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_PVP", OleDbType.Double, 0, ParameterDirection.Input, False, 0, 0, "NU_PVP", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE", OleDbType.Double, 0, ParameterDirection.Input, False, 0, 0, "NU_IMPORTE", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO", OleDbType.Integer, 0, ParameterDirection.Input, False, 0, 0, "NU_AGNO", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, 0, 0, "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_ID_DESC_INVERSION", OleDbType.Integer, 0, ParameterDirection.Input, False, 0, 0, "ID_DESC_INVERSION", DataRowVersion.Original, Nothing))

        ' A deleted row keeps only its Original values, which is why both key parameters read
        ' DataRowVersion.Original; reading Current from a deleted row would throw.
        deleteCommand.CommandText = "DELETE FROM PATCD_DESC_INVERSION WHERE (ID_SOLICITUD = ?) AND (ID_DESC_INVERSION = ?) "
        deleteCommand.Connection = conn
        deleteCommand.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, 0, 0, "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_ID_DESC_INVERSION", OleDbType.Integer, 0, ParameterDirection.Input, False, 0, 0, "ID_DESC_INVERSION", DataRowVersion.Original, Nothing))


        ' With all four commands set, Update routes each changed row by its RowState: Added rows
        ' to the INSERT, Modified rows to the UPDATE, Deleted rows to the DELETE. Unchanged rows
        ' are skipped.
        adapter.DeleteCommand = deleteCommand
        adapter.InsertCommand = insertCommand
        adapter.SelectCommand = selectCommand
        adapter.UpdateCommand = updateCommand
        Return adapter
    End Function

#End Region

End Class
