' Builds an OleDb data adapter that reads and writes the rows of PATCD_SOLICITUDES_INICIO_INV for
' one request id, naming the same 34 columns in its select, insert and update statements. The
' select is filtered by the id passed to the method. The insert, update and delete commands take
' their values from DataRow columns of the same names, so a table filled by this adapter can be
' written back through its Update. Update and delete match a row on its id plus the loaded value
' of every other listed column, so they only affect rows whose listed columns still hold what was
' read. All four commands use the class's conn connection, and the three write commands are first
' passed to AsignarTransaccion.
Imports System.Data.OleDb
Imports BOL
Imports System.Data.SqlClient
Partial Public Class Solicitudes

#Region " Metodos Generador "

#Region " Solicitudes de Inicio Inversion "

#Region " Fill By "

#End Region

#Region "Get Methods"

    ''' <summary>
    ''' Returns a new adapter on each call and caches nothing, so every call builds four fresh
    ''' commands and 1 + 34 + 101 + 67 = 203 parameters. idSolicitud is fixed into the select
    ''' parameter's value here, so every Fill of this adapter reads that id's rows unless the caller
    ''' resets that value. The write commands are not tied to the id: they act on whatever rows of
    ''' the filled table are added, modified or deleted, whatever ID_SOLICITUD those rows carry.
    ''' </summary>
    Private Function GetAdapterSolInicioInv(ByVal idSolicitud As Integer) As OleDbDataAdapter

        ' The adapter's four command properties are set only at the end, after every command is
        ' fully configured; nothing in this method runs SQL.
        Dim _adapterInicioInv As OleDbDataAdapter = New OleDbDataAdapter
        Dim _deleteCommand As OleDbCommand
        Dim _insertCommand As OleDbCommand
        Dim _updateCommand As OleDbCommand

        ' The select command is created on declaration and the three write commands on the lines
        ' below; all three write commands must exist before AsignarTransaccion receives them.
        Dim _selectCommand As OleDbCommand = New OleDbCommand
        _insertCommand = New OleDbCommand
        _updateCommand = New OleDbCommand
        _deleteCommand = New OleDbCommand

        ' Only the insert, update and delete commands are passed here; the select command is not.
        ' At this point those three commands are still empty: their CommandText, Connection and
        ' Parameters are all set afterwards, so those later lines apply on top of whatever this
        ' call leaves on them.
        Me.AsignarTransaccion(_insertCommand, _updateCommand, _deleteCommand)

        '_selectCommand
        _selectCommand.CommandText = "SELECT CD_DECRETO, CD_MUNICIPIO, CD_MUNICIPIO_INV, CD_MUNICIPIO_REP, CD_PROVINCIA, CD_PROVINCIA_INV, CD_PROVINCIA_REP, CD_SECTOR, CD_TIPO_SOLICITUD, ID_SOLICITUD, nRIA, NU_IMPORTE_SOLICITADO, NU_PORCENTAJE_SOLICITADO, NU_POSTAL_NOT, NU_POSTAL_SOLICITANTE, TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP, TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, TX_DOMICILIO_NOTIFICACION, TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, TX_EMAIL_SOLICITANTE, TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, TX_LOCALIDAD, TX_LOCALIDAD_INV, TX_LOCALIDAD_REP, TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, TX_TELEFONO_NOTIFICACION, TX_TELEFONO_SOLICITANTE, TX_TITULO_INVERSION FROM PATCD_SOLICITUDES_INICIO_INV WHERE (ID_SOLICITUD=?)"
        ' The select lists the same 34 columns in the same order as the insert, and each name
        ' matches a SourceColumn used by the write parameters below, so a DataTable filled from it
        ' has every column the insert, update and delete read. There is no ORDER BY, so rows come
        ' back in whatever order the provider returns them. If no row has this id the fill yields
        ' no rows, and the write commands then only see rows the caller adds.
        _selectCommand.Connection = conn
        ' This is the (name, value) constructor, so the OLE DB type is inferred from the Integer
        ' argument and the value is fixed now. OLE DB binds ? markers by position, not by name, so
        ' this single parameter fills the single ? of the WHERE clause; its name only labels it in
        ' the collection. Example: GetAdapterSolInicioInv(42) gives a select of the rows where
        ' ID_SOLICITUD = 42.
        _selectCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitud))

        '_insertCommand
        _insertCommand.CommandText = "INSERT INTO PATCD_SOLICITUDES_INICIO_INV(CD_DECRETO, CD_MUNICIPIO, CD_MUNICIPIO_INV, CD_MUNICIPIO_REP, CD_PROVINCIA, CD_PROVINCIA_INV, CD_PROVINCIA_REP, CD_SECTOR, CD_TIPO_SOLICITUD, ID_SOLICITUD, nRIA, NU_IMPORTE_SOLICITADO, NU_PORCENTAJE_SOLICITADO, NU_POSTAL_NOT, NU_POSTAL_SOLICITANTE, TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP, TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, TX_DOMICILIO_NOTIFICACION, TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, TX_EMAIL_SOLICITANTE, TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, TX_LOCALIDAD, TX_LOCALIDAD_INV, TX_LOCALIDAD_REP, TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, TX_TELEFONO_NOTIFICACION, TX_TELEFONO_SOLICITANTE, TX_TITULO_INVERSION) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        ' The insert names all 34 columns, ID_SOLICITUD included, and has 34 ? markers; the 34
        ' parameters added next must follow exactly this column order because OLE DB fills ?
        ' markers by position. Since the id is sent like any other value, a new DataRow must
        ' already carry its ID_SOLICITUD, and this statement reads nothing back into the row after
        ' inserting.
        _insertCommand.Connection = conn
        ' These use the (name, type, size, sourceColumn) constructor: at Update time the adapter
        ' copies each added row's current value of the named column into the parameter. SmallInt,
        ' Integer and Double are fixed-width types, so their size is given as 0. A DBNull in the
        ' row is sent as a database NULL.
        _insertCommand.Parameters.Add(New OleDbParameter("CD_DECRETO", OleDbType.SmallInt, 0, "CD_DECRETO"))
        _insertCommand.Parameters.Add(New OleDbParameter("CD_MUNICIPIO", OleDbType.SmallInt, 0, "CD_MUNICIPIO"))
        _insertCommand.Parameters.Add(New OleDbParameter("CD_MUNICIPIO_INV", OleDbType.SmallInt, 0, "CD_MUNICIPIO_INV"))
        _insertCommand.Parameters.Add(New OleDbParameter("CD_MUNICIPIO_REP", OleDbType.SmallInt, 0, "CD_MUNICIPIO_REP"))
        ' The nine CD_ codes, from CD_DECRETO through CD_TIPO_SOLICITUD, are all bound as
        ' SmallInt, a 16-bit type, so values outside -32768 to 32767 cannot be carried by these
        ' parameters.
        _insertCommand.Parameters.Add(New OleDbParameter("CD_PROVINCIA", OleDbType.SmallInt, 0, "CD_PROVINCIA"))
        _insertCommand.Parameters.Add(New OleDbParameter("CD_PROVINCIA_INV", OleDbType.SmallInt, 0, "CD_PROVINCIA_INV"))
        _insertCommand.Parameters.Add(New OleDbParameter("CD_PROVINCIA_REP", OleDbType.SmallInt, 0, "CD_PROVINCIA_REP"))
        _insertCommand.Parameters.Add(New OleDbParameter("CD_SECTOR", OleDbType.SmallInt, 0, "CD_SECTOR"))
        _insertCommand.Parameters.Add(New OleDbParameter("CD_TIPO_SOLICITUD", OleDbType.SmallInt, 0, "CD_TIPO_SOLICITUD"))
        ' ID_SOLICITUD is tenth in the column list, between the CD_ codes and nRIA, and its
        ' parameter is tenth here; moving only one of the two would send the id into another
        ' column. It is a 32-bit Integer, unlike the SmallInt codes above it.
        _insertCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        ' nRIA is a VarWChar (variable-length Unicode string) parameter of size 8, the smallest
        ' text size in this set, so at most 8 characters are sent. It comes right after
        ' ID_SOLICITUD because it follows the statement's column order, not the grouping of the
        ' TX_ columns.
        _insertCommand.Parameters.Add(New OleDbParameter("nRIA", OleDbType.VarWChar, 8, "nRIA"))
        ' NU_IMPORTE_SOLICITADO and NU_PORCENTAJE_SOLICITADO are Double, so fractional values such
        ' as 12500.75 or 35.5 pass through as they are; nothing here rounds them or checks their
        ' range.
        _insertCommand.Parameters.Add(New OleDbParameter("NU_IMPORTE_SOLICITADO", OleDbType.Double, 0, "NU_IMPORTE_SOLICITADO"))
        _insertCommand.Parameters.Add(New OleDbParameter("NU_PORCENTAJE_SOLICITADO", OleDbType.Double, 0, "NU_PORCENTAJE_SOLICITADO"))
        ' Both NU_POSTAL_ columns are bound as Integer, so they travel as numbers; a value written
        ' with a leading zero, such as 08001, reaches the database as 8001.
        _insertCommand.Parameters.Add(New OleDbParameter("NU_POSTAL_NOT", OleDbType.Integer, 0, "NU_POSTAL_NOT"))
        _insertCommand.Parameters.Add(New OleDbParameter("NU_POSTAL_SOLICITANTE", OleDbType.Integer, 0, "NU_POSTAL_SOLICITANTE"))
        ' The remaining 19 parameters are VarWChar strings, and each one's size caps how many
        ' characters are sent: 100 for TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP,
        ' TX_DOMICILIO_NOTIFICACION, both TX_EMAIL_ columns and TX_NOMBRE_REP; 150 for
        ' TX_DOMICILIO_SOCIAL, the three TX_LOCALIDAD columns, TX_NOMBRE_SOLICITANTE and
        ' TX_TITULO_INVERSION.
        _insertCommand.Parameters.Add(New OleDbParameter("TX_APELLIDO1_REP", OleDbType.VarWChar, 100, "TX_APELLIDO1_REP"))
        _insertCommand.Parameters.Add(New OleDbParameter("TX_APELLIDO2_REP", OleDbType.VarWChar, 100, "TX_APELLIDO2_REP"))
        _insertCommand.Parameters.Add(New OleDbParameter("TX_CARGO_REP", OleDbType.VarWChar, 100, "TX_CARGO_REP"))
        ' Both TX_CIFNIF_ columns allow 10 characters.
        _insertCommand.Parameters.Add(New OleDbParameter("TX_CIFNIF_REP", OleDbType.VarWChar, 10, "TX_CIFNIF_REP"))
        _insertCommand.Parameters.Add(New OleDbParameter("TX_CIFNIF_SOLICITANTE", OleDbType.VarWChar, 10, "TX_CIFNIF_SOLICITANTE"))
        _insertCommand.Parameters.Add(New OleDbParameter("TX_DOMICILIO_NOTIFICACION", OleDbType.VarWChar, 100, "TX_DOMICILIO_NOTIFICACION"))
        _insertCommand.Parameters.Add(New OleDbParameter("TX_DOMICILIO_SOCIAL", OleDbType.VarWChar, 150, "TX_DOMICILIO_SOCIAL"))
        _insertCommand.Parameters.Add(New OleDbParameter("TX_EMAIL_NOTIFICACION", OleDbType.VarWChar, 100, "TX_EMAIL_NOTIFICACION"))
        _insertCommand.Parameters.Add(New OleDbParameter("TX_EMAIL_SOLICITANTE", OleDbType.VarWChar, 100, "TX_EMAIL_SOLICITANTE"))
        ' Both TX_FAX_ columns and both TX_TELEFONO_ columns share a size of 12.
        _insertCommand.Parameters.Add(New OleDbParameter("TX_FAX_NOTIFICACION", OleDbType.VarWChar, 12, "TX_FAX_NOTIFICACION"))
        _insertCommand.Parameters.Add(New OleDbParameter("TX_FAX_SOLICITANTE", OleDbType.VarWChar, 12, "TX_FAX_SOLICITANTE"))
        _insertCommand.Parameters.Add(New OleDbParameter("TX_LOCALIDAD", OleDbType.VarWChar, 150, "TX_LOCALIDAD"))
        _insertCommand.Parameters.Add(New OleDbParameter("TX_LOCALIDAD_INV", OleDbType.VarWChar, 150, "TX_LOCALIDAD_INV"))
        _insertCommand.Parameters.Add(New OleDbParameter("TX_LOCALIDAD_REP", OleDbType.VarWChar, 150, "TX_LOCALIDAD_REP"))
        _insertCommand.Parameters.Add(New OleDbParameter("TX_NOMBRE_REP", OleDbType.VarWChar, 100, "TX_NOMBRE_REP"))
        _insertCommand.Parameters.Add(New OleDbParameter("TX_NOMBRE_SOLICITANTE", OleDbType.VarWChar, 150, "TX_NOMBRE_SOLICITANTE"))
        _insertCommand.Parameters.Add(New OleDbParameter("TX_TELEFONO_NOTIFICACION", OleDbType.VarWChar, 12, "TX_TELEFONO_NOTIFICACION"))
        _insertCommand.Parameters.Add(New OleDbParameter("TX_TELEFONO_SOLICITANTE", OleDbType.VarWChar, 12, "TX_TELEFONO_SOLICITANTE"))
        ' This is the 34th insert parameter, matching the 34th and last column and ? of the
        ' statement. A new column has to be added at the same position in the column list, the
        ' VALUES list, this parameter list and the select.
        _insertCommand.Parameters.Add(New OleDbParameter("TX_TITULO_INVERSION", OleDbType.VarWChar, 150, "TX_TITULO_INVERSION"))

        '_updateCommand
        _updateCommand.CommandText = "UPDATE PATCD_SOLICITUDES_INICIO_INV SET CD_DECRETO = ?, CD_MUNICIPIO = ?, CD_MUNICIPIO_INV = ?, CD_MUNICIPIO_REP = ?, CD_PROVINCIA = ?, CD_PROVINCIA_INV = ?, CD_PROVINCIA_REP = ?, CD_SECTOR = ?, CD_TIPO_SOLICITUD = ?, ID_SOLICITUD = ?, nRIA = ?, NU_IMPORTE_SOLICITADO = ?, NU_PORCENTAJE_SOLICITADO = ?, NU_POSTAL_NOT = ?, NU_POSTAL_SOLICITANTE = ?, TX_APELLIDO1_REP = ?, TX_APELLIDO2_REP = ?, TX_CARGO_REP = ?, TX_CIFNIF_REP = ?, TX_CIFNIF_SOLICITANTE = ?, TX_DOMICILIO_NOTIFICACION = ?, TX_DOMICILIO_SOCIAL = ?, TX_EMAIL_NOTIFICACION = ?, TX_EMAIL_SOLICITANTE = ?, TX_FAX_NOTIFICACION = ?, TX_FAX_SOLICITANTE = ?, TX_LOCALIDAD = ?, TX_LOCALIDAD_INV = ?, TX_LOCALIDAD_REP = ?, TX_NOMBRE_REP = ?, TX_NOMBRE_SOLICITANTE = ?, TX_TELEFONO_NOTIFICACION = ?, TX_TELEFONO_SOLICITANTE = ?, TX_TITULO_INVERSION = ? WHERE (ID_SOLICITUD = ?) AND (CD_DECRETO = ? OR ? IS NULL AND CD_DECRETO IS NULL) AND (CD_MUNICIPIO = ? OR ? IS NULL AND CD_MUNICIPIO IS NULL) AND (CD_MUNICIPIO_INV = ? OR ? IS NULL AND CD_MUNICIPIO_INV IS NULL) AND (CD_MUNICIPIO_REP = ? OR ? IS NULL AND CD_MUNICIPIO_REP IS NULL) AND (CD_PROVINCIA = ? OR ? IS NULL AND CD_PROVINCIA IS NULL) AND (CD_PROVINCIA_INV = ? OR ? IS NULL AND CD_PROVINCIA_INV IS NULL) AND (CD_PROVINCIA_REP = ? OR ? IS NULL AND CD_PROVINCIA_REP IS NULL) AND (CD_SECTOR = ? OR ? IS NULL AND CD_SECTOR IS NULL) AND (CD_TIPO_SOLICITUD = ? OR ? IS NULL AND CD_TIPO_SOLICITUD IS NULL) AND (NU_IMPORTE_SOLICITADO = ? OR ? IS NULL AND NU_IMPORTE_SOLICITADO IS NULL) AND (NU_PORCENTAJE_SOLICITADO = ? OR ? IS NULL AND NU_PORCENTAJE_SOLICITADO IS NULL) AND (NU_POSTAL_NOT = ? OR ? IS NULL AND NU_POSTAL_NOT IS NULL) AND (NU_POSTAL_SOLICITANTE = ? OR ? IS NULL AND NU_POSTAL_SOLICITANTE IS NULL) AND (TX_APELLIDO1_REP = ? OR ? IS NULL AND TX_APELLIDO1_REP IS NULL) AND (TX_APELLIDO2_REP = ? OR ? IS NULL AND TX_APELLIDO2_REP IS NULL) AND (TX_CARGO_REP = ? OR ? IS NULL AND TX_CARGO_REP IS NULL) AND (TX_CIFNIF_REP = ? OR ? IS NULL AND TX_CIFNIF_REP IS NULL) AND (TX_CIFNIF_SOLICITANTE = ? OR ? IS NULL AND TX_CIFNIF_SOLICITANTE IS NULL) AND (TX_DOMICILIO_NOTIFICACION = ? OR ? IS NULL AND TX_DOMICILIO_NOTIFICACION IS NULL) AND (TX_DOMICILIO_SOCIAL = ? OR ? IS NULL AND TX_DOMICILIO_SOCIAL IS NULL) AND (TX_EMAIL_NOTIFICACION = ? OR ? IS NULL AND TX_EMAIL_NOTIFICACION IS NULL) AND (TX_EMAIL_SOLICITANTE = ? OR ? IS NULL AND TX_EMAIL_SOLICITANTE IS NULL) AND (TX_FAX_NOTIFICACION = ? OR ? IS NULL AND TX_FAX_NOTIFICACION IS NULL) AND (TX_FAX_SOLICITANTE = ? OR ? IS NULL AND TX_FAX_SOLICITANTE IS NULL) AND (TX_LOCALIDAD = ? OR ? IS NULL AND TX_LOCALIDAD IS NULL) AND (TX_LOCALIDAD_INV = ? OR ? IS NULL AND TX_LOCALIDAD_INV IS NULL) AND (TX_LOCALIDAD_REP = ? OR ? IS NULL AND TX_LOCALIDAD_REP IS NULL) AND (TX_NOMBRE_REP = ? OR ? IS NULL AND TX_NOMBRE_REP IS NULL) AND (TX_NOMBRE_SOLICITANTE = ? OR ? IS NULL AND TX_NOMBRE_SOLICITANTE IS NULL) AND (TX_TELEFONO_NOTIFICACION = ? OR ? IS NULL AND TX_TELEFONO_NOTIFICACION IS NULL) AND (TX_TELEFONO_SOLICITANTE = ? OR ? IS NULL AND TX_TELEFONO_SOLICITANTE IS NULL) AND (TX_TITULO_INVERSION = ? OR ? IS NULL AND TX_TITULO_INVERSION IS NULL) AND (nRIA = ? OR ? IS NULL AND nRIA IS NULL)"
        ' The statement has 101 ? markers: 34 in SET, one for the id, then two for each of the
        ' other 33 columns. Each pair reads COL = ? OR ? IS NULL AND COL IS NULL; AND binds
        ' tighter than OR, so a column matches when it equals the original value, or when both the
        ' original value and the stored value are NULL. The second branch is needed because COL =
        ' NULL is never true in SQL. If any listed column changed in the database after the fill,
        ' no row matches, zero rows are affected, and the adapter's Update raises a
        ' DBConcurrencyException for that row.
        _updateCommand.Connection = conn
        ' The first 34 update parameters feed the SET list in its order and use the default
        ' Current row version, so they carry the edited values. They repeat the insert parameters
        ' one for one, with the same types and sizes.
        _updateCommand.Parameters.Add(New OleDbParameter("CD_DECRETO", OleDbType.SmallInt, 0, "CD_DECRETO"))
        _updateCommand.Parameters.Add(New OleDbParameter("CD_MUNICIPIO", OleDbType.SmallInt, 0, "CD_MUNICIPIO"))
        _updateCommand.Parameters.Add(New OleDbParameter("CD_MUNICIPIO_INV", OleDbType.SmallInt, 0, "CD_MUNICIPIO_INV"))
        _updateCommand.Parameters.Add(New OleDbParameter("CD_MUNICIPIO_REP", OleDbType.SmallInt, 0, "CD_MUNICIPIO_REP"))
        _updateCommand.Parameters.Add(New OleDbParameter("CD_PROVINCIA", OleDbType.SmallInt, 0, "CD_PROVINCIA"))
        _updateCommand.Parameters.Add(New OleDbParameter("CD_PROVINCIA_INV", OleDbType.SmallInt, 0, "CD_PROVINCIA_INV"))
        _updateCommand.Parameters.Add(New OleDbParameter("CD_PROVINCIA_REP", OleDbType.SmallInt, 0, "CD_PROVINCIA_REP"))
        _updateCommand.Parameters.Add(New OleDbParameter("CD_SECTOR", OleDbType.SmallInt, 0, "CD_SECTOR"))
        _updateCommand.Parameters.Add(New OleDbParameter("CD_TIPO_SOLICITUD", OleDbType.SmallInt, 0, "CD_TIPO_SOLICITUD"))
        ' Because ID_SOLICITUD is also in the SET list, an edit to the id in the DataTable is
        ' written through: the WHERE clause finds the row by its original id and this position
        ' gives it the new one. Example: a row loaded with id 42 and changed to 43 runs with 43
        ' here and 42 in the WHERE clause.
        _updateCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        ' nRIA is eleventh in SET, right after the id, but it comes last in the WHERE clause; the
        ' original-value parameters further down follow the WHERE order, not this one.
        _updateCommand.Parameters.Add(New OleDbParameter("nRIA", OleDbType.VarWChar, 8, "nRIA"))
        _updateCommand.Parameters.Add(New OleDbParameter("NU_IMPORTE_SOLICITADO", OleDbType.Double, 0, "NU_IMPORTE_SOLICITADO"))
        _updateCommand.Parameters.Add(New OleDbParameter("NU_PORCENTAJE_SOLICITADO", OleDbType.Double, 0, "NU_PORCENTAJE_SOLICITADO"))
        _updateCommand.Parameters.Add(New OleDbParameter("NU_POSTAL_NOT", OleDbType.Integer, 0, "NU_POSTAL_NOT"))
        _updateCommand.Parameters.Add(New OleDbParameter("NU_POSTAL_SOLICITANTE", OleDbType.Integer, 0, "NU_POSTAL_SOLICITANTE"))
        ' From TX_APELLIDO1_REP on, the SET parameters keep the insert's sizes, so the same value
        ' is cut to the same length whether it is inserted or updated.
        _updateCommand.Parameters.Add(New OleDbParameter("TX_APELLIDO1_REP", OleDbType.VarWChar, 100, "TX_APELLIDO1_REP"))
        _updateCommand.Parameters.Add(New OleDbParameter("TX_APELLIDO2_REP", OleDbType.VarWChar, 100, "TX_APELLIDO2_REP"))
        _updateCommand.Parameters.Add(New OleDbParameter("TX_CARGO_REP", OleDbType.VarWChar, 100, "TX_CARGO_REP"))
        _updateCommand.Parameters.Add(New OleDbParameter("TX_CIFNIF_REP", OleDbType.VarWChar, 10, "TX_CIFNIF_REP"))
        _updateCommand.Parameters.Add(New OleDbParameter("TX_CIFNIF_SOLICITANTE", OleDbType.VarWChar, 10, "TX_CIFNIF_SOLICITANTE"))
        _updateCommand.Parameters.Add(New OleDbParameter("TX_DOMICILIO_NOTIFICACION", OleDbType.VarWChar, 100, "TX_DOMICILIO_NOTIFICACION"))
        _updateCommand.Parameters.Add(New OleDbParameter("TX_DOMICILIO_SOCIAL", OleDbType.VarWChar, 150, "TX_DOMICILIO_SOCIAL"))
        _updateCommand.Parameters.Add(New OleDbParameter("TX_EMAIL_NOTIFICACION", OleDbType.VarWChar, 100, "TX_EMAIL_NOTIFICACION"))
        _updateCommand.Parameters.Add(New OleDbParameter("TX_EMAIL_SOLICITANTE", OleDbType.VarWChar, 100, "TX_EMAIL_SOLICITANTE"))
        _updateCommand.Parameters.Add(New OleDbParameter("TX_FAX_NOTIFICACION", OleDbType.VarWChar, 12, "TX_FAX_NOTIFICACION"))
        _updateCommand.Parameters.Add(New OleDbParameter("TX_FAX_SOLICITANTE", OleDbType.VarWChar, 12, "TX_FAX_SOLICITANTE"))
        _updateCommand.Parameters.Add(New OleDbParameter("TX_LOCALIDAD", OleDbType.VarWChar, 150, "TX_LOCALIDAD"))
        _updateCommand.Parameters.Add(New OleDbParameter("TX_LOCALIDAD_INV", OleDbType.VarWChar, 150, "TX_LOCALIDAD_INV"))
        _updateCommand.Parameters.Add(New OleDbParameter("TX_LOCALIDAD_REP", OleDbType.VarWChar, 150, "TX_LOCALIDAD_REP"))
        _updateCommand.Parameters.Add(New OleDbParameter("TX_NOMBRE_REP", OleDbType.VarWChar, 100, "TX_NOMBRE_REP"))
        _updateCommand.Parameters.Add(New OleDbParameter("TX_NOMBRE_SOLICITANTE", OleDbType.VarWChar, 150, "TX_NOMBRE_SOLICITANTE"))
        _updateCommand.Parameters.Add(New OleDbParameter("TX_TELEFONO_NOTIFICACION", OleDbType.VarWChar, 12, "TX_TELEFONO_NOTIFICACION"))
        _updateCommand.Parameters.Add(New OleDbParameter("TX_TELEFONO_SOLICITANTE", OleDbType.VarWChar, 12, "TX_TELEFONO_SOLICITANTE"))
        ' This is the last of the 34 SET values. Every parameter from here on binds to the WHERE
        ' clause and reads the row's Original version.
        _updateCommand.Parameters.Add(New OleDbParameter("TX_TITULO_INVERSION", OleDbType.VarWChar, 150, "TX_TITULO_INVERSION"))
        ' This longer constructor takes name, type, size, direction, isNullable, precision, scale,
        ' source column, row version and value. Direction is Input, precision and scale are 0, and
        ' the value is Nothing because the adapter fills it from the row. DataRowVersion.Original
        ' makes it read the value as loaded or last accepted, not the edited one. It fills the
        ' bare ID_SOLICITUD = ? test, which has no IS NULL branch, so a row whose original id is
        ' NULL never matches.
        _updateCommand.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        ' From here the parameters come in pairs with the same source column and version, the
        ' second named with a trailing 1. The first fills COL = ? and the second fills ? IS NULL.
        ' Example for CD_DECRETO: loaded as NULL and still NULL, the equality is unknown but both
        ' IS NULL tests are true, so the row matches. Loaded as 3 and still 3, the equality holds.
        ' Loaded as 3 but now 5 in the table, 5 = 3 fails and 3 IS NULL fails, so the update skips
        ' the row.
        _updateCommand.Parameters.Add(New OleDbParameter("Original_CD_DECRETO", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DECRETO", System.Data.DataRowVersion.Original, Nothing))
        ' The duplicate is required: positional binding gives each ? its own parameter, so one
        ' parameter cannot serve both markers of a pair. Removing it would shift every later value
        ' one marker to the left.
        _updateCommand.Parameters.Add(New OleDbParameter("Original_CD_DECRETO1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DECRETO", System.Data.DataRowVersion.Original, Nothing))
        ' The pairs follow the WHERE clause order exactly, which after the id is the select's
        ' column order with nRIA moved to the end.
        _updateCommand.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_INV", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_INV", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_INV1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_INV", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_REP", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_REP", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_REP1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_REP", System.Data.DataRowVersion.Original, Nothing))
        ' The CD_PROVINCIA pairs come in the same order as their groups in the WHERE clause:
        ' CD_PROVINCIA, then CD_PROVINCIA_INV, then CD_PROVINCIA_REP.
        _updateCommand.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_INV", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_INV", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_INV1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_INV", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_REP", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_REP", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_REP1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_REP", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_CD_SECTOR", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_SECTOR", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_CD_SECTOR1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_SECTOR", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_CD_TIPO_SOLICITUD", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_CD_TIPO_SOLICITUD1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        ' The Double originals are compared with plain equality in the WHERE clause, so the value
        ' sent back must be exactly the stored value for the row to match.
        _updateCommand.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_SOLICITADO", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_SOLICITADO", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_SOLICITADO1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_SOLICITADO", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE_SOLICITADO", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE_SOLICITADO", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE_SOLICITADO1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE_SOLICITADO", System.Data.DataRowVersion.Original, Nothing))
        ' The NU_POSTAL_ pairs are Integer like their SET values; the value as loaded is what gets
        ' compared.
        _updateCommand.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_NOT", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_NOT", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_NOT1", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_NOT", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_SOLICITANTE", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_SOLICITANTE1", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        ' The TX_ originals have the same sizes as their SET parameters, so the text compared is
        ' capped at the same length as the text written.
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO1_REP", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO1_REP", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO1_REP1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO1_REP", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO2_REP", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO2_REP", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO2_REP1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO2_REP", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_CARGO_REP", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CARGO_REP", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_CARGO_REP1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CARGO_REP", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_CIFNIF_REP", OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_REP", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_CIFNIF_REP1", OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_REP", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_CIFNIF_SOLICITANTE", OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_CIFNIF_SOLICITANTE1", OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_NOTIFICACION", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_NOTIFICACION1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_SOCIAL", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_SOCIAL", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_SOCIAL1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_SOCIAL", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_EMAIL_NOTIFICACION", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_EMAIL_NOTIFICACION1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_EMAIL_SOLICITANTE", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_EMAIL_SOLICITANTE1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_FAX_NOTIFICACION", OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_FAX_NOTIFICACION1", OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_FAX_SOLICITANTE", OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_FAX_SOLICITANTE1", OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD_INV", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_INV", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD_INV1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_INV", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD_REP", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_REP", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD_REP1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_REP", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_REP", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_REP", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_REP1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_REP", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_SOLICITANTE", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_SOLICITANTE1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_TELEFONO_NOTIFICACION", OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_TELEFONO_NOTIFICACION1", OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_TELEFONO_SOLICITANTE", OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_TELEFONO_SOLICITANTE1", OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        ' TX_TITULO_INVERSION's pair is the second-to-last group of the WHERE clause; only the
        ' nRIA pair follows it.
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_TITULO_INVERSION", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TITULO_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        _updateCommand.Parameters.Add(New OleDbParameter("Original_TX_TITULO_INVERSION1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TITULO_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        ' nRIA's pair comes last because its test is the last group of the WHERE clause, even
        ' though nRIA is eleventh in the SET list and in the insert.
        _updateCommand.Parameters.Add(New OleDbParameter("Original_nRIA", OleDbType.VarWChar, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "nRIA", System.Data.DataRowVersion.Original, Nothing))
        ' This is the 67th original parameter (1 for the id plus 33 pairs), bringing the update to
        ' 34 + 67 = 101, one per ? in the statement. Any change to the WHERE text needs the same
        ' change in this run of parameters and in the delete command's, which repeats the same
        ' clause.
        _updateCommand.Parameters.Add(New OleDbParameter("Original_nRIA1", OleDbType.VarWChar, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "nRIA", System.Data.DataRowVersion.Original, Nothing))
        '_deleteCommand
        _deleteCommand.CommandText = "DELETE FROM PATCD_SOLICITUDES_INICIO_INV WHERE (ID_SOLICITUD = ?) AND (CD_DECRETO = ? OR ? IS NULL AND CD_DECRETO IS NULL) AND (CD_MUNICIPIO = ? OR ? IS NULL AND CD_MUNICIPIO IS NULL) AND (CD_MUNICIPIO_INV = ? OR ? IS NULL AND CD_MUNICIPIO_INV IS NULL) AND (CD_MUNICIPIO_REP = ? OR ? IS NULL AND CD_MUNICIPIO_REP IS NULL) AND (CD_PROVINCIA = ? OR ? IS NULL AND CD_PROVINCIA IS NULL) AND (CD_PROVINCIA_INV = ? OR ? IS NULL AND CD_PROVINCIA_INV IS NULL) AND (CD_PROVINCIA_REP = ? OR ? IS NULL AND CD_PROVINCIA_REP IS NULL) AND (CD_SECTOR = ? OR ? IS NULL AND CD_SECTOR IS NULL) AND (CD_TIPO_SOLICITUD = ? OR ? IS NULL AND CD_TIPO_SOLICITUD IS NULL) AND (NU_IMPORTE_SOLICITADO = ? OR ? IS NULL AND NU_IMPORTE_SOLICITADO IS NULL) AND (NU_PORCENTAJE_SOLICITADO = ? OR ? IS NULL AND NU_PORCENTAJE_SOLICITADO IS NULL) AND (NU_POSTAL_NOT = ? OR ? IS NULL AND NU_POSTAL_NOT IS NULL) AND (NU_POSTAL_SOLICITANTE = ? OR ? IS NULL AND NU_POSTAL_SOLICITANTE IS NULL) AND (TX_APELLIDO1_REP = ? OR ? IS NULL AND TX_APELLIDO1_REP IS NULL) AND (TX_APELLIDO2_REP = ? OR ? IS NULL AND TX_APELLIDO2_REP IS NULL) AND (TX_CARGO_REP = ? OR ? IS NULL AND TX_CARGO_REP IS NULL) AND (TX_CIFNIF_REP = ? OR ? IS NULL AND TX_CIFNIF_REP IS NULL) AND (TX_CIFNIF_SOLICITANTE = ? OR ? IS NULL AND TX_CIFNIF_SOLICITANTE IS NULL) AND (TX_DOMICILIO_NOTIFICACION = ? OR ? IS NULL AND TX_DOMICILIO_NOTIFICACION IS NULL) AND (TX_DOMICILIO_SOCIAL = ? OR ? IS NULL AND TX_DOMICILIO_SOCIAL IS NULL) AND (TX_EMAIL_NOTIFICACION = ? OR ? IS NULL AND TX_EMAIL_NOTIFICACION IS NULL) AND (TX_EMAIL_SOLICITANTE = ? OR ? IS NULL AND TX_EMAIL_SOLICITANTE IS NULL) AND (TX_FAX_NOTIFICACION = ? OR ? IS NULL AND TX_FAX_NOTIFICACION IS NULL) AND (TX_FAX_SOLICITANTE = ? OR ? IS NULL AND TX_FAX_SOLICITANTE IS NULL) AND (TX_LOCALIDAD = ? OR ? IS NULL AND TX_LOCALIDAD IS NULL) AND (TX_LOCALIDAD_INV = ? OR ? IS NULL AND TX_LOCALIDAD_INV IS NULL) AND (TX_LOCALIDAD_REP = ? OR ? IS NULL AND TX_LOCALIDAD_REP IS NULL) AND (TX_NOMBRE_REP = ? OR ? IS NULL AND TX_NOMBRE_REP IS NULL) AND (TX_NOMBRE_SOLICITANTE = ? OR ? IS NULL AND TX_NOMBRE_SOLICITANTE IS NULL) AND (TX_TELEFONO_NOTIFICACION = ? OR ? IS NULL AND TX_TELEFONO_NOTIFICACION IS NULL) AND (TX_TELEFONO_SOLICITANTE = ? OR ? IS NULL AND TX_TELEFONO_SOLICITANTE IS NULL) AND (TX_TITULO_INVERSION = ? OR ? IS NULL AND TX_TITULO_INVERSION IS NULL) AND (nRIA = ? OR ? IS NULL AND nRIA IS NULL)"
        ' The delete's WHERE clause is the same text as the update's, without a SET part, so it
        ' has 67 ? markers. A row removed from the DataTable is deleted in the database only if
        ' every listed column still holds its loaded value; otherwise zero rows are affected and
        ' the adapter's Update raises a DBConcurrencyException for it.
        _deleteCommand.Connection = conn
        ' These 67 parameters repeat the update's original-value parameters one for one and in the
        ' same order: the id first, then a pair per column, with nRIA last. They must read
        ' DataRowVersion.Original, because a deleted DataRow only exposes its original values.
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        ' Example: a row loaded with CD_DECRETO 3 and then deleted locally sends 3 and 3 for this
        ' pair. If the stored value was set to NULL in the meantime, CD_DECRETO = 3 is unknown and
        ' 3 IS NULL is false, so nothing is deleted.
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_DECRETO", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DECRETO", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_DECRETO1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DECRETO", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_INV", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_INV", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_INV1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_INV", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_REP", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_REP", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_REP1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_REP", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_INV", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_INV", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_INV1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_INV", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_REP", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_REP", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_REP1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_REP", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_SECTOR", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_SECTOR", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_SECTOR1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_SECTOR", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_TIPO_SOLICITUD", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_TIPO_SOLICITUD1", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        ' The NU_ pairs keep the same positions as in the update, right after CD_TIPO_SOLICITUD,
        ' and are compared with plain equality like there.
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_SOLICITADO", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_SOLICITADO", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_SOLICITADO1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_SOLICITADO", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE_SOLICITADO", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE_SOLICITADO", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE_SOLICITADO1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE_SOLICITADO", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_NOT", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_NOT", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_NOT1", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_NOT", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_SOLICITANTE", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_SOLICITANTE1", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        ' The TX_ originals keep the same sizes as in the update, so a value compared by delete is
        ' capped exactly like one compared by update.
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO1_REP", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO1_REP", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO1_REP1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO1_REP", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO2_REP", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO2_REP", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO2_REP1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO2_REP", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_CARGO_REP", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CARGO_REP", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_CARGO_REP1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CARGO_REP", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_CIFNIF_REP", OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_REP", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_CIFNIF_REP1", OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_REP", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_CIFNIF_SOLICITANTE", OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_CIFNIF_SOLICITANTE1", OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_NOTIFICACION", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_NOTIFICACION1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_SOCIAL", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_SOCIAL", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_SOCIAL1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_SOCIAL", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_EMAIL_NOTIFICACION", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_EMAIL_NOTIFICACION1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_EMAIL_SOLICITANTE", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_EMAIL_SOLICITANTE1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_FAX_NOTIFICACION", OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_FAX_NOTIFICACION1", OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_FAX_SOLICITANTE", OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_FAX_SOLICITANTE1", OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD_INV", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_INV", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD_INV1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_INV", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD_REP", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_REP", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD_REP1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_REP", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_REP", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_REP", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_REP1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_REP", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_SOLICITANTE", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_SOLICITANTE1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_TELEFONO_NOTIFICACION", OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_TELEFONO_NOTIFICACION1", OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_TELEFONO_SOLICITANTE", OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_TELEFONO_SOLICITANTE1", OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_TITULO_INVERSION", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TITULO_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_TITULO_INVERSION1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TITULO_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_nRIA", OleDbType.VarWChar, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "nRIA", System.Data.DataRowVersion.Original, Nothing))
        ' This is the last of 67 and fills the final ? IS NULL of the nRIA test. If the count or
        ' order here ever differs from the markers in the text, values are bound to the wrong
        ' markers.
        _deleteCommand.Parameters.Add(New OleDbParameter("Original_nRIA1", OleDbType.VarWChar, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "nRIA", System.Data.DataRowVersion.Original, Nothing))

        ' The adapter's Update sends each changed DataRow according to its state: Added rows to
        ' InsertCommand, Modified rows to UpdateCommand and Deleted rows to DeleteCommand;
        ' Unchanged rows are not sent.
        _adapterInicioInv.DeleteCommand = _deleteCommand
        _adapterInicioInv.InsertCommand = _insertCommand
        ' SelectCommand is what Fill runs; because its id parameter was fixed above, every Fill of
        ' this adapter reads the same request's rows.
        _adapterInicioInv.SelectCommand = _selectCommand
        _adapterInicioInv.UpdateCommand = _updateCommand

        ' The adapter holds the four commands, and each command keeps the conn reference it was
        ' given above, so assigning a new object to conn later does not reach this adapter.
        ' Nothing here opens or closes the connection.
        Return _adapterInicioInv
    End Function

#End Region

#End Region

#End Region

End Class
