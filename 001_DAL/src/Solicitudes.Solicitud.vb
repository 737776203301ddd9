Imports System.Data.OleDb
Imports BOL

Partial Public Class Solicitudes

    ''' <summary>
    ''' Builds a data adapter for PATCD_SOLICITUDES. Its SELECT is filtered by application type,
    ''' optionally by one id, and optionally to rows with CD_DECRETO of at least 18. Its INSERT,
    ''' UPDATE and DELETE commands are driven by the DataRow state. Every command uses OLE DB '?'
    ''' markers, which bind by position in the Parameters collection and not by name. Because of
    ''' this, the order of each Parameters.Add below must follow the order of the '?' marks in its
    ''' command text. Inserting, removing or reordering a single Add shifts every later value onto
    ''' the wrong column.
    ''' </summary>
    Private Function GetAdapterSolicitud(ByVal tipo As Integer, Optional ByVal idSolicitud As Integer = 0, Optional ByVal bAlegacion As Boolean = False) As OleDbDataAdapter
        ' A new adapter and four new commands are built on every call, so the SELECT text and its
        ' parameters belong to this call's filter only.
        Dim adaptador As New OleDbDataAdapter
        ' cmdSelect is the only one of the four commands whose text and parameters depend on the
        ' arguments. The INSERT, UPDATE and DELETE built below are identical on every call,
        ' whatever tipo, idSolicitud or bAlegacion hold.
        Dim cmdSelect As New OleDbCommand
        ' cmdInsert is handed to AsignarTransaccion before it has text, parameters or a
        ' connection. Those are set further down, and Update reads them only when it runs the
        ' command for an Added row.
        Dim cmdInsert As New OleDbCommand
        ' cmdUpdate carries two groups of parameters. The Current values for the SET list come
        ' first, and the values as loaded for the WHERE clause follow them, so the first group
        ' must end before the second begins.
        Dim cmdUpdate As New OleDbCommand
        ' Every parameter of cmdDelete reads DataRowVersion.Original. None reads an edited value,
        ' so what a user typed into a row just before deleting it plays no part in finding the
        ' row.
        Dim cmdDelete As New OleDbCommand
        ' Only the three write commands are passed to AsignarTransaccion. cmdSelect is not passed.
        AsignarTransaccion(cmdInsert, cmdUpdate, cmdDelete)

        ' The names in this column list become the DataTable column names after Fill. Every
        ' parameter below refers to one of them through its SourceColumn. If a column is removed
        ' or renamed here, the adapter has nothing to read for the parameters that name it. The
        ' text ends with a space because the WHERE clause is appended to it below.
        cmdSelect.CommandText = "SELECT CD_BANCO, CD_CUENTA_CORRIENTE, CD_DECRETO, CD_DIGITO_CONTROL, CD_MUNICIPIO, CD_MUNICIPIO_BANCO, CD_MUNICIPIO_INV, CD_MUNICIPIO_REP, CD_PROVINCIA, CD_PROVINCIA_BANCO, CD_PROVINCIA_INV, CD_PROVINCIA_REP, CD_SECTOR, CD_SUCURSAL, CD_TIPO_SOLICITUD, Descripcion, fAlta, FH_CONSTITUCION, FH_INSCRIPCION, FH_PRESENTACION_DOC, ID_SOLICITUD, LG_ECOLOGICA, nRIA, NU_IMPORTE_SOLICITADO, NU_PORCENTAJE_SOLICITADO, NU_POSTAL_BANCO, NU_POSTAL_NOTIFICACION, NU_POSTAL_SOLICITANTE, SectorREP, TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP, TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, TX_DOMICILIO_BANCO, TX_DOMICILIO_NOTIFICACION, TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, TX_EMAIL_SOLICITANTE, TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, TX_LETRAS_DOC, TX_LOCALIDAD, TX_LOCALIDAD_INV, TX_LOCALIDAD_REP, TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, TX_OBJETO_SOCIAL, TX_PROCEDIMIENTO_DOC, TX_TELEFONO_NOTIFICACION, TX_TELEFONO_SOLICITANTE, TX_TITULO_INVERSION , TX_TVIA,TX_NVIAC , TX_NUMER, TX_BLOQ , TX_ESCA, TX_PLAN, TX_PUER,TX_MOVIL,TX_TVIA_NOT , TX_NVIAC_NOT, TX_NUMER_NOT, TX_BLOQ_NOT,TX_ESCA_NOT, TX_PLAN_NOT,  TX_PUER_NOT, TX_MOVIL_NOT,LG_NOTIFICA_ELEC,TX_NOMBRE_ELEC, TX_CIFNIF_ELEC,TX_EMAIL_ELEC, TX_MOVIL_ELEC,  NU_VOLUMEN_ANUAL, NU_BALANCE, NU_EMPLEADOS, NU_SOCIOS, NU_TOTAL_INVERSION, TX_MATERIAS, TX_PRODUCTOS,   CD_PAIS_IBAN, CD_DC_IBAN, TX_CNUMER, TX_KMT, TX_CNUMER_NOT, TX_KMT_NOT  FROM PATCD_SOLICITUDES "
        ' All four commands share the same conn. When that connection is closed, Fill and Update
        ' open it for the call and close it again afterwards.
        cmdSelect.Connection = conn
        ' The type filter is always applied, so this adapter never loads rows of more than one
        ' CD_TIPO_SOLICITUD. A type with no rows gives an empty table, not an error.
        cmdSelect.CommandText &= " WHERE CD_TIPO_SOLICITUD=?"
        ' This parameter binds the first '?' in the SELECT. For example, tipo = 2 and idSolicitud
        ' = 15 give " WHERE CD_TIPO_SOLICITUD=? AND ID_SOLICITUD=?" with the values bound in the
        ' order 2, then 15.
        cmdSelect.Parameters.Add(New OleDbParameter("CD_TIPO_SOLICITUD", tipo))
        ' An idSolicitud of 0 means "every id of this type". A row whose ID_SOLICITUD is 0
        ' therefore cannot be selected on its own through this method.
        If idSolicitud <> 0 Then
            ' The id clause is appended after the type clause, and its parameter is added after
            ' the type parameter. The second '?' and the second Add stay in step this way.
            cmdSelect.CommandText &= " AND ID_SOLICITUD=?"
            ' The two-argument constructor infers the OLE DB type from the value. An Integer
            ' idSolicitud such as 15 is therefore bound as a 4-byte integer, the same way tipo is
            ' above.
            cmdSelect.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitud))
        End If
        ' This clause adds no '?', so it does not affect parameter positions. It can follow the id
        ' clause or stand alone. Rows with a NULL CD_DECRETO are excluded, because NULL >= 18 is
        ' not true.
        If bAlegacion Then
            ' The threshold 18 is part of the SQL text, not a bound value, so a different
            ' threshold means editing this string. With tipo = 2, idSolicitud = 0 and bAlegacion
            ' True, the filter reads " WHERE CD_TIPO_SOLICITUD=? AND CD_DECRETO >= 18" with one
            ' bound value, 2.
            cmdSelect.CommandText &= " AND CD_DECRETO >= 18"
        End If

        ' The column list, the '?' list and the Add calls below must stay in the same order. A new
        ' column needs its name, one '?' and one Add, all at the same position. ID_SOLICITUD is
        ' written from the row like any other column. Nothing in this statement returns a value to
        ' the row, so the row must already hold its id when Update runs.
        cmdInsert.CommandText = "INSERT INTO PATCD_SOLICITUDES(CD_BANCO, CD_CUENTA_CORRIENTE, CD_DECRETO, CD_DIGITO_CONTROL, CD_MUNICIPIO, CD_MUNICIPIO_BANCO, CD_MUNICIPIO_INV, CD_MUNICIPIO_REP, CD_PROVINCIA, CD_PROVINCIA_BANCO, CD_PROVINCIA_INV, CD_PROVINCIA_REP, CD_SECTOR, CD_SUCURSAL, CD_TIPO_SOLICITUD, Descripcion, fAlta, FH_CONSTITUCION, FH_INSCRIPCION, FH_PRESENTACION_DOC, ID_SOLICITUD, LG_ECOLOGICA, nRIA, NU_IMPORTE_SOLICITADO, NU_PORCENTAJE_SOLICITADO, NU_POSTAL_BANCO, NU_POSTAL_NOTIFICACION, NU_POSTAL_SOLICITANTE, SectorREP, TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP, TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, TX_DOMICILIO_BANCO, TX_DOMICILIO_NOTIFICACION, TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, TX_EMAIL_SOLICITANTE, TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, TX_LETRAS_DOC, TX_LOCALIDAD, TX_LOCALIDAD_INV, TX_LOCALIDAD_REP, TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, TX_OBJETO_SOCIAL, TX_PROCEDIMIENTO_DOC, TX_TELEFONO_NOTIFICACION, TX_TELEFONO_SOLICITANTE, TX_TITULO_INVERSION, TX_TVIA, TX_NVIAC, TX_NUMER, TX_BLOQ, TX_ESCA, TX_PLAN, TX_PUER, TX_MOVIL, TX_TVIA_NOT ,TX_NVIAC_NOT, TX_NUMER_NOT, TX_BLOQ_NOT,TX_ESCA_NOT, TX_PLAN_NOT,  TX_PUER_NOT, TX_MOVIL_NOT, LG_NOTIFICA_ELEC, TX_NOMBRE_ELEC, TX_CIFNIF_ELEC,  TX_EMAIL_ELEC, TX_MOVIL_ELEC, NU_VOLUMEN_ANUAL, NU_BALANCE, NU_EMPLEADOS, NU_SOCIOS,NU_TOTAL_INVERSION, TX_MATERIAS, TX_PRODUCTOS,  CD_PAIS_IBAN, CD_DC_IBAN, TX_CNUMER, TX_KMT, TX_CNUMER_NOT, TX_KMT_NOT  ) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?,  ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?,?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?,  ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        ' The adapter runs each write command on that command's own Connection property. That is
        ' why each of the four commands is given conn separately instead of taking it from the
        ' adapter.
        cmdInsert.Connection = conn
        ' These four-argument parameters read the row's Current version of the named SourceColumn.
        ' That is the value as edited, and the adapter refills it for each Added row it sends.
        cmdInsert.Parameters.Add(New OleDbParameter("CD_BANCO", OleDbType.VarWChar, 4, "CD_BANCO"))
        ' This is parameter 2 of the INSERT. VarWChar sends a Unicode string, and for Unicode
        ' strings the size counts characters, so at most 10 characters of CD_CUENTA_CORRIENTE are
        ' sent.
        cmdInsert.Parameters.Add(New OleDbParameter("CD_CUENTA_CORRIENTE", OleDbType.VarWChar, 10, "CD_CUENTA_CORRIENTE"))
        ' For fixed-width types such as Integer, SmallInt, Double and DBDate, the size argument of
        ' 0 has no effect, because the width comes from the OleDbType.
        cmdInsert.Parameters.Add(New OleDbParameter("CD_DECRETO", OleDbType.Integer, 0, "CD_DECRETO"))
        ' This is parameter 4. Only the first 2 characters of CD_DIGITO_CONTROL are sent, so a
        ' longer value in the row is stored shortened, not rejected here.
        cmdInsert.Parameters.Add(New OleDbParameter("CD_DIGITO_CONTROL", OleDbType.VarWChar, 2, "CD_DIGITO_CONTROL"))
        ' This is parameter 5. SmallInt is a 16-bit integer, so the row's CD_MUNICIPIO must lie
        ' between -32768 and 32767 to be bound.
        cmdInsert.Parameters.Add(New OleDbParameter("CD_MUNICIPIO", OleDbType.SmallInt, 0, "CD_MUNICIPIO"))
        ' This is parameter 6. CD_MUNICIPIO_BANCO is the one municipality code bound as a 32-bit
        ' Integer instead of SmallInt, and the UPDATE and DELETE lists below bind it as Integer
        ' too.
        cmdInsert.Parameters.Add(New OleDbParameter("CD_MUNICIPIO_BANCO", OleDbType.Integer, 0, "CD_MUNICIPIO_BANCO"))
        ' This is parameter 7, another 16-bit code. A DBNull in the row is sent as a database
        ' NULL, and no default is put in its place.
        cmdInsert.Parameters.Add(New OleDbParameter("CD_MUNICIPIO_INV", OleDbType.SmallInt, 0, "CD_MUNICIPIO_INV"))
        ' This is parameter 8. It sits after CD_MUNICIPIO_INV because the column list names the
        ' municipality codes in that order, and position is all the provider uses.
        cmdInsert.Parameters.Add(New OleDbParameter("CD_MUNICIPIO_REP", OleDbType.SmallInt, 0, "CD_MUNICIPIO_REP"))
        ' This is parameter 9. The four province codes from here to parameter 12 follow the same
        ' order as the four municipality codes above them.
        cmdInsert.Parameters.Add(New OleDbParameter("CD_PROVINCIA", OleDbType.SmallInt, 0, "CD_PROVINCIA"))
        ' This is parameter 10, bound as SmallInt even though its municipality counterpart,
        ' parameter 6, is bound as Integer.
        cmdInsert.Parameters.Add(New OleDbParameter("CD_PROVINCIA_BANCO", OleDbType.SmallInt, 0, "CD_PROVINCIA_BANCO"))
        ' This is parameter 11.
        cmdInsert.Parameters.Add(New OleDbParameter("CD_PROVINCIA_INV", OleDbType.SmallInt, 0, "CD_PROVINCIA_INV"))
        ' This is parameter 12, the last of the province codes.
        cmdInsert.Parameters.Add(New OleDbParameter("CD_PROVINCIA_REP", OleDbType.SmallInt, 0, "CD_PROVINCIA_REP"))
        ' This is parameter 13, a 16-bit code like the province and municipality codes.
        cmdInsert.Parameters.Add(New OleDbParameter("CD_SECTOR", OleDbType.SmallInt, 0, "CD_SECTOR"))
        ' This is parameter 14. As with CD_BANCO, only 4 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("CD_SUCURSAL", OleDbType.VarWChar, 4, "CD_SUCURSAL"))
        ' This is parameter 15. The type is taken from the row, not from the tipo argument. A row
        ' whose CD_TIPO_SOLICITUD differs from tipo is still inserted, but an adapter built for
        ' tipo never loads it back.
        cmdInsert.Parameters.Add(New OleDbParameter("CD_TIPO_SOLICITUD", OleDbType.Integer, 0, "CD_TIPO_SOLICITUD"))
        ' This is parameter 16. Up to 150 characters of Descripcion are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("Descripcion", OleDbType.VarWChar, 150, "Descripcion"))
        ' DBDate carries year, month and day only. Any time of day held in the row's DateTime is
        ' not part of the value sent.
        cmdInsert.Parameters.Add(New OleDbParameter("fAlta", OleDbType.DBDate, 0, "fAlta"))
        ' This is parameter 18. It uses the same date-only binding as fAlta.
        cmdInsert.Parameters.Add(New OleDbParameter("FH_CONSTITUCION", OleDbType.DBDate, 0, "FH_CONSTITUCION"))
        ' This is parameter 19, date only.
        cmdInsert.Parameters.Add(New OleDbParameter("FH_INSCRIPCION", OleDbType.DBDate, 0, "FH_INSCRIPCION"))
        ' This is parameter 20, the last of the four date columns in the column list.
        cmdInsert.Parameters.Add(New OleDbParameter("FH_PRESENTACION_DOC", OleDbType.DBDate, 0, "FH_PRESENTACION_DOC"))
        ' This parameter sits at position 21, matching ID_SOLICITUD's place in the column list,
        ' not the key's place in the table.
        cmdInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        ' This is parameter 22, the first one after the id. Every later parameter's position
        ' depends on ID_SOLICITUD staying at 21.
        cmdInsert.Parameters.Add(New OleDbParameter("LG_ECOLOGICA", OleDbType.SmallInt, 0, "LG_ECOLOGICA"))
        ' This is parameter 23. Up to 8 characters of nRIA are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("nRIA", OleDbType.VarWChar, 8, "nRIA"))
        ' This is parameter 24. Double sends a binary floating-point number, so an amount such as
        ' 0.1 reaches the database as the nearest double, not as an exact decimal.
        cmdInsert.Parameters.Add(New OleDbParameter("NU_IMPORTE_SOLICITADO", OleDbType.Double, 0, "NU_IMPORTE_SOLICITADO"))
        ' This is parameter 25, also a Double.
        cmdInsert.Parameters.Add(New OleDbParameter("NU_PORCENTAJE_SOLICITADO", OleDbType.Double, 0, "NU_PORCENTAJE_SOLICITADO"))
        ' This is parameter 26. Postal codes are bound as integers, so a code written 08001 is
        ' stored as 8001 and its leading zero is lost.
        cmdInsert.Parameters.Add(New OleDbParameter("NU_POSTAL_BANCO", OleDbType.Integer, 0, "NU_POSTAL_BANCO"))
        ' This is parameter 27, an integer postal code like parameter 26.
        cmdInsert.Parameters.Add(New OleDbParameter("NU_POSTAL_NOTIFICACION", OleDbType.Integer, 0, "NU_POSTAL_NOTIFICACION"))
        ' This is parameter 28, the last of the three postal codes.
        cmdInsert.Parameters.Add(New OleDbParameter("NU_POSTAL_SOLICITANTE", OleDbType.Integer, 0, "NU_POSTAL_SOLICITANTE"))
        ' This is parameter 29, a 16-bit value.
        cmdInsert.Parameters.Add(New OleDbParameter("SectorREP", OleDbType.SmallInt, 0, "SectorREP"))
        ' This is parameter 30. Up to 100 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_APELLIDO1_REP", OleDbType.VarWChar, 100, "TX_APELLIDO1_REP"))
        ' This is parameter 31.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_APELLIDO2_REP", OleDbType.VarWChar, 100, "TX_APELLIDO2_REP"))
        ' This is parameter 32.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_CARGO_REP", OleDbType.VarWChar, 100, "TX_CARGO_REP"))
        ' This is parameter 33. Only 10 characters of TX_CIFNIF_REP are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_CIFNIF_REP", OleDbType.VarWChar, 10, "TX_CIFNIF_REP"))
        ' This is parameter 34, also limited to 10 characters.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_CIFNIF_SOLICITANTE", OleDbType.VarWChar, 10, "TX_CIFNIF_SOLICITANTE"))
        ' This is parameter 35.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_DOMICILIO_BANCO", OleDbType.VarWChar, 100, "TX_DOMICILIO_BANCO"))
        ' This is parameter 36.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_DOMICILIO_NOTIFICACION", OleDbType.VarWChar, 100, "TX_DOMICILIO_NOTIFICACION"))
        ' This is parameter 37. Up to 150 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_DOMICILIO_SOCIAL", OleDbType.VarWChar, 150, "TX_DOMICILIO_SOCIAL"))
        ' This is parameter 38.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_EMAIL_NOTIFICACION", OleDbType.VarWChar, 100, "TX_EMAIL_NOTIFICACION"))
        ' This is parameter 39.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_EMAIL_SOLICITANTE", OleDbType.VarWChar, 100, "TX_EMAIL_SOLICITANTE"))
        ' This is parameter 40. Up to 12 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_FAX_NOTIFICACION", OleDbType.VarWChar, 12, "TX_FAX_NOTIFICACION"))
        ' This is parameter 41, also 12 characters.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_FAX_SOLICITANTE", OleDbType.VarWChar, 12, "TX_FAX_SOLICITANTE"))
        ' This is parameter 42. Up to 40 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_LETRAS_DOC", OleDbType.VarWChar, 40, "TX_LETRAS_DOC"))
        ' This is parameter 43. Up to 150 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_LOCALIDAD", OleDbType.VarWChar, 150, "TX_LOCALIDAD"))
        ' This is parameter 44.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_LOCALIDAD_INV", OleDbType.VarWChar, 150, "TX_LOCALIDAD_INV"))
        ' This is parameter 45.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_LOCALIDAD_REP", OleDbType.VarWChar, 150, "TX_LOCALIDAD_REP"))
        ' This is parameter 46.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_NOMBRE_REP", OleDbType.VarWChar, 100, "TX_NOMBRE_REP"))
        ' This is parameter 47. Up to 150 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_NOMBRE_SOLICITANTE", OleDbType.VarWChar, 150, "TX_NOMBRE_SOLICITANTE"))
        ' This is parameter 48. Only 50 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_OBJETO_SOCIAL", OleDbType.VarWChar, 50, "TX_OBJETO_SOCIAL"))
        ' This is parameter 49. Up to 200 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_PROCEDIMIENTO_DOC", OleDbType.VarWChar, 200, "TX_PROCEDIMIENTO_DOC"))
        ' This is parameter 50, 12 characters.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_TELEFONO_NOTIFICACION", OleDbType.VarWChar, 12, "TX_TELEFONO_NOTIFICACION"))
        ' This is parameter 51, 12 characters.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_TELEFONO_SOLICITANTE", OleDbType.VarWChar, 12, "TX_TELEFONO_SOLICITANTE"))
        ' This is parameter 52. Up to 150 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_TITULO_INVERSION", OleDbType.VarWChar, 150, "TX_TITULO_INVERSION"))
        ' This is parameter 53, the first of the eight address-part columns, which run through
        ' parameter 60. Only 2 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_TVIA", OleDbType.VarWChar, 2, "TX_TVIA"))
        ' This is parameter 54. Up to 200 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_NVIAC", OleDbType.VarWChar, 200, "TX_NVIAC"))
        ' This is parameter 55. Only 3 characters are sent: a value such as "12B" fits, and a
        ' fourth character is dropped.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_NUMER", OleDbType.VarWChar, 3, "TX_NUMER"))
        ' This is parameter 56, 3 characters.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_BLOQ", OleDbType.VarWChar, 3, "TX_BLOQ"))
        ' This is parameter 57, 3 characters.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_ESCA", OleDbType.VarWChar, 3, "TX_ESCA"))
        ' This is parameter 58, 3 characters.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_PLAN", OleDbType.VarWChar, 3, "TX_PLAN"))
        ' This is parameter 59, 3 characters.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_PUER", OleDbType.VarWChar, 3, "TX_PUER"))
        ' This is parameter 60. Up to 50 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_MOVIL", OleDbType.VarWChar, 50, "TX_MOVIL"))
        ' This is parameter 61. The eight _NOT columns, parameters 61 to 68, repeat the
        ' address-part columns 53 to 60 in the same order and with the same sizes.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_TVIA_NOT", OleDbType.VarWChar, 2, "TX_TVIA_NOT"))
        ' This is parameter 62. Up to 200 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_NVIAC_NOT", OleDbType.VarWChar, 200, "TX_NVIAC_NOT"))
        ' This is parameter 63.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_NUMER_NOT", OleDbType.VarWChar, 3, "TX_NUMER_NOT"))
        ' This is parameter 64.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_BLOQ_NOT", OleDbType.VarWChar, 3, "TX_BLOQ_NOT"))
        ' This is parameter 65.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_ESCA_NOT", OleDbType.VarWChar, 3, "TX_ESCA_NOT"))
        ' This is parameter 66.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_PLAN_NOT", OleDbType.VarWChar, 3, "TX_PLAN_NOT"))
        ' This is parameter 67.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_PUER_NOT", OleDbType.VarWChar, 3, "TX_PUER_NOT"))
        ' This is parameter 68, the last of the _NOT group.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_MOVIL_NOT", OleDbType.VarWChar, 50, "TX_MOVIL_NOT"))

        ' This is parameter 69, a 16-bit value, and the first of the five _ELEC columns, which run
        ' through parameter 73.
        cmdInsert.Parameters.Add(New OleDbParameter("LG_NOTIFICA_ELEC", OleDbType.SmallInt, 0, "LG_NOTIFICA_ELEC"))
        ' This is parameter 70. Up to 150 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_NOMBRE_ELEC", OleDbType.VarWChar, 150, "TX_NOMBRE_ELEC"))
        ' This is parameter 71. Up to 12 characters are sent on insert.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_CIFNIF_ELEC", OleDbType.VarWChar, 12, "TX_CIFNIF_ELEC"))
        ' This is parameter 72. Up to 100 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_EMAIL_ELEC", OleDbType.VarWChar, 100, "TX_EMAIL_ELEC"))
        ' This is parameter 73. Up to 12 characters are sent on insert.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_MOVIL_ELEC", OleDbType.VarWChar, 12, "TX_MOVIL_ELEC"))

        ' This is parameter 74, a Double.
        cmdInsert.Parameters.Add(New OleDbParameter("NU_VOLUMEN_ANUAL", OleDbType.Double, 0, "NU_VOLUMEN_ANUAL"))
        ' This is parameter 75, a Double.
        cmdInsert.Parameters.Add(New OleDbParameter("NU_BALANCE", OleDbType.Double, 0, "NU_BALANCE"))

        ' This is parameter 76. NU_EMPLEADOS is bound as a Double, so a value such as 2.5 passes
        ' through unchanged, while NU_SOCIOS, parameter 77, is bound as a 32-bit Integer.
        cmdInsert.Parameters.Add(New OleDbParameter("NU_EMPLEADOS", OleDbType.Double, 0, "NU_EMPLEADOS"))
        ' This is parameter 77.
        cmdInsert.Parameters.Add(New OleDbParameter("NU_SOCIOS", OleDbType.Integer, 0, "NU_SOCIOS"))

        ' This is parameter 78, a Double.
        cmdInsert.Parameters.Add(New OleDbParameter("NU_TOTAL_INVERSION", OleDbType.Double, 0, "NU_TOTAL_INVERSION"))
        ' A size of 0 on a VarWChar parameter leaves the size to be taken from each value as it is
        ' bound, so no length limit is set here for this column.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_MATERIAS", OleDbType.VarWChar, 0, "TX_MATERIAS"))
        ' This is parameter 80. Like TX_MATERIAS, its size is 0, so its length is not limited
        ' here.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_PRODUCTOS", OleDbType.VarWChar, 0, "TX_PRODUCTOS"))

        ' This is parameter 81. Only 2 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("CD_PAIS_IBAN", OleDbType.VarWChar, 2, "CD_PAIS_IBAN"))
        ' This is parameter 82. Up to 12 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("CD_DC_IBAN", OleDbType.VarWChar, 12, "CD_DC_IBAN"))

        ' This is parameter 83. A size of 1 means only the first character of TX_CNUMER is sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_CNUMER", OleDbType.VarWChar, 1, "TX_CNUMER"))
        ' This is parameter 84. Up to 100 characters are sent.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_KMT", OleDbType.VarWChar, 100, "TX_KMT"))
        ' This is parameter 85, also a single character.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_CNUMER_NOT", OleDbType.VarWChar, 1, "TX_CNUMER_NOT"))
        ' This is parameter 86, the last Add for the INSERT. The VALUES list has to hold one '?'
        ' for each of these 86 Add calls.
        cmdInsert.Parameters.Add(New OleDbParameter("TX_KMT_NOT", OleDbType.VarWChar, 100, "TX_KMT_NOT"))

        ' The SET part takes the edited values. The WHERE part uses the values the row had when it
        ' was loaded. A row is only written if, in the database, it still has the same
        ' ID_SOLICITUD and every compared column still holds its loaded value. Each compared
        ' column uses the pattern "(C = ? OR ? IS NULL AND C IS NULL)", which takes two
        ' parameters. A plain "C = NULL" is never true, so the second '?' is what lets a column
        ' that was NULL when loaded match a column that is still NULL. For example, a CD_BANCO
        ' loaded as "1234" makes the first test true only if the stored value is "1234", and the
        ' second test is false. A CD_BANCO loaded as NULL makes the first test unknown, and the
        ' second test is true only while the stored CD_BANCO is still NULL. If another writer
        ' changed any compared column, no row matches. DataAdapter.Update counts zero affected
        ' rows as a concurrency violation and throws DBConcurrencyException, unless
        ' ContinueUpdateOnError is set.
        cmdUpdate.CommandText = "UPDATE PATCD_SOLICITUDES SET CD_BANCO = ?, CD_CUENTA_CORRIENTE = ?, CD_DECRETO = ?, CD_DIGITO_CONTROL = ?, CD_MUNICIPIO = ?, CD_MUNICIPIO_BANCO = ?, CD_MUNICIPIO_INV = ?, CD_MUNICIPIO_REP = ?, CD_PROVINCIA = ?, CD_PROVINCIA_BANCO = ?, CD_PROVINCIA_INV = ?, CD_PROVINCIA_REP = ?, CD_SECTOR = ?, CD_SUCURSAL = ?, CD_TIPO_SOLICITUD = ?, Descripcion = ?, fAlta = ?, FH_CONSTITUCION = ?, FH_INSCRIPCION = ?, FH_PRESENTACION_DOC = ?, ID_SOLICITUD = ?, LG_ECOLOGICA = ?, nRIA = ?, NU_IMPORTE_SOLICITADO = ?, NU_PORCENTAJE_SOLICITADO = ?, NU_POSTAL_BANCO = ?, NU_POSTAL_NOTIFICACION = ?, NU_POSTAL_SOLICITANTE = ?, SectorREP = ?, TX_APELLIDO1_REP = ?, TX_APELLIDO2_REP = ?, TX_CARGO_REP = ?, TX_CIFNIF_REP = ?, TX_CIFNIF_SOLICITANTE = ?, TX_DOMICILIO_BANCO = ?, TX_DOMICILIO_NOTIFICACION = ?, TX_DOMICILIO_SOCIAL = ?, TX_EMAIL_NOTIFICACION = ?, TX_EMAIL_SOLICITANTE = ?, TX_FAX_NOTIFICACION = ?, TX_FAX_SOLICITANTE = ?, TX_LETRAS_DOC = ?, TX_LOCALIDAD = ?, TX_LOCALIDAD_INV = ?, TX_LOCALIDAD_REP = ?, TX_NOMBRE_REP = ?, TX_NOMBRE_SOLICITANTE = ?, TX_OBJETO_SOCIAL = ?, TX_PROCEDIMIENTO_DOC = ?, TX_TELEFONO_NOTIFICACION = ?, TX_TELEFONO_SOLICITANTE = ?, TX_TITULO_INVERSION = ?,  TX_TVIA = ?, TX_NVIAC = ?, TX_NUMER = ?, TX_BLOQ = ?, TX_ESCA = ?,  TX_PLAN = ?, TX_PUER = ?,TX_MOVIL = ?,TX_TVIA_NOT = ?,  TX_NVIAC_NOT = ?, TX_NUMER_NOT = ?, TX_BLOQ_NOT = ?,TX_ESCA_NOT = ?, TX_PLAN_NOT = ?, TX_PUER_NOT = ?, TX_MOVIL_NOT = ?,LG_NOTIFICA_ELEC = ?,TX_NOMBRE_ELEC = ?, TX_CIFNIF_ELEC = ?, TX_EMAIL_ELEC = ?, TX_MOVIL_ELEC = ?,  NU_VOLUMEN_ANUAL = ?, NU_BALANCE = ?,  NU_EMPLEADOS = ?, NU_SOCIOS = ?,  NU_TOTAL_INVERSION = ?, TX_MATERIAS = ?, TX_PRODUCTOS = ?, CD_PAIS_IBAN = ?, CD_DC_IBAN = ?, TX_CNUMER = ?, TX_KMT = ?, TX_CNUMER_NOT = ?, TX_KMT_NOT = ?   WHERE (ID_SOLICITUD = ?) AND (CD_BANCO = ? OR ? IS NULL AND CD_BANCO IS NULL) AND (CD_CUENTA_CORRIENTE = ? OR ? IS NULL AND CD_CUENTA_CORRIENTE IS NULL) AND (CD_DECRETO = ? OR ? IS NULL AND CD_DECRETO IS NULL) AND (CD_DIGITO_CONTROL = ? OR ? IS NULL AND CD_DIGITO_CONTROL IS NULL) AND (CD_MUNICIPIO = ? OR ? IS NULL AND CD_MUNICIPIO IS NULL) AND (CD_MUNICIPIO_BANCO = ? OR ? IS NULL AND CD_MUNICIPIO_BANCO IS NULL) AND (CD_MUNICIPIO_INV = ? OR ? IS NULL AND CD_MUNICIPIO_INV IS NULL) AND (CD_MUNICIPIO_REP = ? OR ? IS NULL AND CD_MUNICIPIO_REP IS NULL) AND (CD_PROVINCIA = ? OR ? IS NULL AND CD_PROVINCIA IS NULL) AND (CD_PROVINCIA_BANCO = ? OR ? IS NULL AND CD_PROVINCIA_BANCO IS NULL) AND (CD_PROVINCIA_INV = ? OR ? IS NULL AND CD_PROVINCIA_INV IS NULL) AND (CD_PROVINCIA_REP = ? OR ? IS NULL AND CD_PROVINCIA_REP IS NULL) AND (CD_SECTOR = ? OR ? IS NULL AND CD_SECTOR IS NULL) AND (CD_SUCURSAL = ? OR ? IS NULL AND CD_SUCURSAL IS NULL) AND (CD_TIPO_SOLICITUD = ? OR ? IS NULL AND CD_TIPO_SOLICITUD IS NULL) AND (Descripcion = ? OR ? IS NULL AND Descripcion IS NULL) AND (FH_CONSTITUCION = ? OR ? IS NULL AND FH_CONSTITUCION IS NULL) AND (FH_INSCRIPCION = ? OR ? IS NULL AND FH_INSCRIPCION IS NULL) AND (FH_PRESENTACION_DOC = ? OR ? IS NULL AND FH_PRESENTACION_DOC IS NULL) AND (LG_ECOLOGICA = ? OR ? IS NULL AND LG_ECOLOGICA IS NULL) AND (NU_IMPORTE_SOLICITADO = ? OR ? IS NULL AND NU_IMPORTE_SOLICITADO IS NULL) AND (NU_PORCENTAJE_SOLICITADO = ? OR ? IS NULL AND NU_PORCENTAJE_SOLICITADO IS NULL) AND (NU_POSTAL_BANCO = ? OR ? IS NULL AND NU_POSTAL_BANCO IS NULL) AND (NU_POSTAL_NOTIFICACION = ? OR ? IS NULL AND NU_POSTAL_NOTIFICACION IS NULL) AND (NU_POSTAL_SOLICITANTE = ? OR ? IS NULL AND NU_POSTAL_SOLICITANTE IS NULL) AND (SectorREP = ? OR ? IS NULL AND SectorREP IS NULL) AND (TX_APELLIDO1_REP = ? OR ? IS NULL AND TX_APELLIDO1_REP IS NULL) AND (TX_APELLIDO2_REP = ? OR ? IS NULL AND TX_APELLIDO2_REP IS NULL) AND (TX_CARGO_REP = ? OR ? IS NULL AND TX_CARGO_REP IS NULL) AND (TX_CIFNIF_REP = ? OR ? IS NULL AND TX_CIFNIF_REP IS NULL) AND (TX_CIFNIF_SOLICITANTE = ? OR ? IS NULL AND TX_CIFNIF_SOLICITANTE IS NULL) AND (TX_DOMICILIO_BANCO = ? OR ? IS NULL AND TX_DOMICILIO_BANCO IS NULL) AND (TX_DOMICILIO_NOTIFICACION = ? OR ? IS NULL AND TX_DOMICILIO_NOTIFICACION IS NULL) AND (TX_DOMICILIO_SOCIAL = ? OR ? IS NULL AND TX_DOMICILIO_SOCIAL IS NULL) AND (TX_EMAIL_NOTIFICACION = ? OR ? IS NULL AND TX_EMAIL_NOTIFICACION IS NULL) AND (TX_EMAIL_SOLICITANTE = ? OR ? IS NULL AND TX_EMAIL_SOLICITANTE IS NULL) AND (TX_FAX_NOTIFICACION = ? OR ? IS NULL AND TX_FAX_NOTIFICACION IS NULL) AND (TX_FAX_SOLICITANTE = ? OR ? IS NULL AND TX_FAX_SOLICITANTE IS NULL) AND (TX_LETRAS_DOC = ? OR ? IS NULL AND TX_LETRAS_DOC IS NULL) AND (TX_LOCALIDAD = ? OR ? IS NULL AND TX_LOCALIDAD IS NULL) AND (TX_LOCALIDAD_INV = ? OR ? IS NULL AND TX_LOCALIDAD_INV IS NULL) AND (TX_LOCALIDAD_REP = ? OR ? IS NULL AND TX_LOCALIDAD_REP IS NULL) AND (TX_NOMBRE_REP = ? OR ? IS NULL AND TX_NOMBRE_REP IS NULL) AND (TX_NOMBRE_SOLICITANTE = ? OR ? IS NULL AND TX_NOMBRE_SOLICITANTE IS NULL) AND (TX_OBJETO_SOCIAL = ? OR ? IS NULL AND TX_OBJETO_SOCIAL IS NULL) AND (TX_PROCEDIMIENTO_DOC = ? OR ? IS NULL AND TX_PROCEDIMIENTO_DOC IS NULL) AND (TX_TELEFONO_NOTIFICACION = ? OR ? IS NULL AND TX_TELEFONO_NOTIFICACION IS NULL) AND (TX_TELEFONO_SOLICITANTE = ? OR ? IS NULL AND TX_TELEFONO_SOLICITANTE IS NULL) AND (TX_TITULO_INVERSION = ? OR ? IS NULL AND TX_TITULO_INVERSION IS NULL) AND (fAlta = ? OR ? IS NULL AND fAlta IS NULL) AND (nRIA = ? OR ? IS NULL AND nRIA IS NULL) "
        ' A Modified row sent through Update reaches the database only through this command,
        ' running on the same conn as the other three.
        cmdUpdate.Connection = conn
        ' The SET parameters come first and follow the SET list one to one. No SourceVersion is
        ' given, so they carry the Current, edited values.
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_BANCO", OleDbType.VarWChar, 4, "CD_BANCO"))
        ' The SET parameters are numbered 1 to 86 in the same order as the INSERT's, so this is
        ' parameter 2. A column added to the INSERT also needs its SET entry at the same place
        ' here.
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_CUENTA_CORRIENTE", OleDbType.VarWChar, 10, "CD_CUENTA_CORRIENTE"))
        ' This is parameter 3. CD_DECRETO is written like any other column. If an edit lowers it
        ' below 18, the row no longer appears in what a bAlegacion load returns.
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_DECRETO", OleDbType.Integer, 0, "CD_DECRETO"))
        ' This is parameter 4, 2 characters.
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_DIGITO_CONTROL", OleDbType.VarWChar, 2, "CD_DIGITO_CONTROL"))
        ' This is parameter 5. The SmallInt and Integer choices for parameters 5 to 13 match the
        ' INSERT's, one for one.
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_MUNICIPIO", OleDbType.SmallInt, 0, "CD_MUNICIPIO"))
        ' This is parameter 6, bound as Integer as in the INSERT.
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_MUNICIPIO_BANCO", OleDbType.Integer, 0, "CD_MUNICIPIO_BANCO"))
        ' This is parameter 7.
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_MUNICIPIO_INV", OleDbType.SmallInt, 0, "CD_MUNICIPIO_INV"))
        ' This is parameter 8.
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_MUNICIPIO_REP", OleDbType.SmallInt, 0, "CD_MUNICIPIO_REP"))
        ' This is parameter 9.
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_PROVINCIA", OleDbType.SmallInt, 0, "CD_PROVINCIA"))
        ' This is parameter 10.
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_PROVINCIA_BANCO", OleDbType.SmallInt, 0, "CD_PROVINCIA_BANCO"))
        ' This is parameter 11.
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_PROVINCIA_INV", OleDbType.SmallInt, 0, "CD_PROVINCIA_INV"))
        ' This is parameter 12.
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_PROVINCIA_REP", OleDbType.SmallInt, 0, "CD_PROVINCIA_REP"))
        ' This is parameter 13.
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_SECTOR", OleDbType.SmallInt, 0, "CD_SECTOR"))
        ' This is parameter 14, 4 characters.
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_SUCURSAL", OleDbType.VarWChar, 4, "CD_SUCURSAL"))
        ' This is parameter 15. Saving an edited CD_TIPO_SOLICITUD moves the row to another type,
        ' so an adapter built with the old tipo no longer loads it.
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_TIPO_SOLICITUD", OleDbType.Integer, 0, "CD_TIPO_SOLICITUD"))
        ' This is parameter 16.
        cmdUpdate.Parameters.Add(New OleDbParameter("Descripcion", OleDbType.VarWChar, 150, "Descripcion"))
        ' This is parameter 17. fAlta keeps its place in the SET list, but its comparison in the
        ' WHERE clause comes near the end, after TX_TITULO_INVERSION.
        cmdUpdate.Parameters.Add(New OleDbParameter("fAlta", OleDbType.DBDate, 0, "fAlta"))
        ' This is parameter 18, date only.
        cmdUpdate.Parameters.Add(New OleDbParameter("FH_CONSTITUCION", OleDbType.DBDate, 0, "FH_CONSTITUCION"))
        ' This is parameter 19, date only.
        cmdUpdate.Parameters.Add(New OleDbParameter("FH_INSCRIPCION", OleDbType.DBDate, 0, "FH_INSCRIPCION"))
        ' This is parameter 20, date only.
        cmdUpdate.Parameters.Add(New OleDbParameter("FH_PRESENTACION_DOC", OleDbType.DBDate, 0, "FH_PRESENTACION_DOC"))
        ' ID_SOLICITUD appears in SET, so an edit to the id is written. The row is still located
        ' by its loaded id through Original_ID_SOLICITUD below.
        cmdUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        ' This is parameter 22.
        cmdUpdate.Parameters.Add(New OleDbParameter("LG_ECOLOGICA", OleDbType.SmallInt, 0, "LG_ECOLOGICA"))
        ' This is parameter 23. Like fAlta, nRIA is compared at the very end of the WHERE clause,
        ' not at this position.
        cmdUpdate.Parameters.Add(New OleDbParameter("nRIA", OleDbType.VarWChar, 8, "nRIA"))
        ' This is parameter 24, a Double.
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_IMPORTE_SOLICITADO", OleDbType.Double, 0, "NU_IMPORTE_SOLICITADO"))
        ' This is parameter 25, a Double.
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_PORCENTAJE_SOLICITADO", OleDbType.Double, 0, "NU_PORCENTAJE_SOLICITADO"))
        ' This is parameter 26, an integer postal code.
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_POSTAL_BANCO", OleDbType.Integer, 0, "NU_POSTAL_BANCO"))
        ' This is parameter 27.
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_POSTAL_NOTIFICACION", OleDbType.Integer, 0, "NU_POSTAL_NOTIFICACION"))
        ' This is parameter 28.
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_POSTAL_SOLICITANTE", OleDbType.Integer, 0, "NU_POSTAL_SOLICITANTE"))
        ' This is parameter 29.
        cmdUpdate.Parameters.Add(New OleDbParameter("SectorREP", OleDbType.SmallInt, 0, "SectorREP"))
        ' This is parameter 30, 100 characters.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_APELLIDO1_REP", OleDbType.VarWChar, 100, "TX_APELLIDO1_REP"))
        ' This is parameter 31.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_APELLIDO2_REP", OleDbType.VarWChar, 100, "TX_APELLIDO2_REP"))
        ' This is parameter 32.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_CARGO_REP", OleDbType.VarWChar, 100, "TX_CARGO_REP"))
        ' This is parameter 33, 10 characters.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_CIFNIF_REP", OleDbType.VarWChar, 10, "TX_CIFNIF_REP"))
        ' This is parameter 34, 10 characters.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_CIFNIF_SOLICITANTE", OleDbType.VarWChar, 10, "TX_CIFNIF_SOLICITANTE"))
        ' This is parameter 35.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_DOMICILIO_BANCO", OleDbType.VarWChar, 100, "TX_DOMICILIO_BANCO"))
        ' This is parameter 36.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_DOMICILIO_NOTIFICACION", OleDbType.VarWChar, 100, "TX_DOMICILIO_NOTIFICACION"))
        ' This is parameter 37, 150 characters.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_DOMICILIO_SOCIAL", OleDbType.VarWChar, 150, "TX_DOMICILIO_SOCIAL"))
        ' This is parameter 38.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_EMAIL_NOTIFICACION", OleDbType.VarWChar, 100, "TX_EMAIL_NOTIFICACION"))
        ' This is parameter 39.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_EMAIL_SOLICITANTE", OleDbType.VarWChar, 100, "TX_EMAIL_SOLICITANTE"))
        ' This is parameter 40, 12 characters.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_FAX_NOTIFICACION", OleDbType.VarWChar, 12, "TX_FAX_NOTIFICACION"))
        ' This is parameter 41.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_FAX_SOLICITANTE", OleDbType.VarWChar, 12, "TX_FAX_SOLICITANTE"))
        ' This is parameter 42, 40 characters.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_LETRAS_DOC", OleDbType.VarWChar, 40, "TX_LETRAS_DOC"))
        ' This is parameter 43.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_LOCALIDAD", OleDbType.VarWChar, 150, "TX_LOCALIDAD"))
        ' This is parameter 44.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_LOCALIDAD_INV", OleDbType.VarWChar, 150, "TX_LOCALIDAD_INV"))
        ' This is parameter 45.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_LOCALIDAD_REP", OleDbType.VarWChar, 150, "TX_LOCALIDAD_REP"))
        ' This is parameter 46.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_NOMBRE_REP", OleDbType.VarWChar, 100, "TX_NOMBRE_REP"))
        ' This is parameter 47.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_NOMBRE_SOLICITANTE", OleDbType.VarWChar, 150, "TX_NOMBRE_SOLICITANTE"))
        ' This is parameter 48, 50 characters.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_OBJETO_SOCIAL", OleDbType.VarWChar, 50, "TX_OBJETO_SOCIAL"))
        ' This is parameter 49, 200 characters.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_PROCEDIMIENTO_DOC", OleDbType.VarWChar, 200, "TX_PROCEDIMIENTO_DOC"))
        ' This is parameter 50.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_TELEFONO_NOTIFICACION", OleDbType.VarWChar, 12, "TX_TELEFONO_NOTIFICACION"))
        ' This is parameter 51.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_TELEFONO_SOLICITANTE", OleDbType.VarWChar, 12, "TX_TELEFONO_SOLICITANTE"))
        ' This is parameter 52. TX_TITULO_INVERSION is also the last column compared in sequence
        ' in the WHERE clause before fAlta and nRIA.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_TITULO_INVERSION", OleDbType.VarWChar, 150, "TX_TITULO_INVERSION"))

        ' This is parameter 53, the start of the address-part columns in the SET list, in the same
        ' order as the INSERT.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_TVIA", OleDbType.VarWChar, 2, "TX_TVIA"))
        ' This is parameter 54.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_NVIAC", OleDbType.VarWChar, 200, "TX_NVIAC"))
        ' This is parameter 55, 3 characters.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_NUMER", OleDbType.VarWChar, 3, "TX_NUMER"))
        ' This is parameter 56.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_BLOQ", OleDbType.VarWChar, 3, "TX_BLOQ"))
        ' This is parameter 57.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_ESCA", OleDbType.VarWChar, 3, "TX_ESCA"))
        ' This is parameter 58.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_PLAN", OleDbType.VarWChar, 3, "TX_PLAN"))
        ' This is parameter 59.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_PUER", OleDbType.VarWChar, 3, "TX_PUER"))
        ' This is parameter 60.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_MOVIL", OleDbType.VarWChar, 50, "TX_MOVIL"))
        ' This is parameter 61, the first _NOT column.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_TVIA_NOT", OleDbType.VarWChar, 2, "TX_TVIA_NOT"))
        ' This is parameter 62.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_NVIAC_NOT", OleDbType.VarWChar, 200, "TX_NVIAC_NOT"))
        ' This is parameter 63.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_NUMER_NOT", OleDbType.VarWChar, 3, "TX_NUMER_NOT"))
        ' This is parameter 64.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_BLOQ_NOT", OleDbType.VarWChar, 3, "TX_BLOQ_NOT"))
        ' This is parameter 65.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_ESCA_NOT", OleDbType.VarWChar, 3, "TX_ESCA_NOT"))
        ' This is parameter 66.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_PLAN_NOT", OleDbType.VarWChar, 3, "TX_PLAN_NOT"))
        ' This is parameter 67.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_PUER_NOT", OleDbType.VarWChar, 3, "TX_PUER_NOT"))
        ' This is parameter 68.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_MOVIL_NOT", OleDbType.VarWChar, 50, "TX_MOVIL_NOT"))

        ' This is parameter 69.
        cmdUpdate.Parameters.Add(New OleDbParameter("LG_NOTIFICA_ELEC", OleDbType.SmallInt, 0, "LG_NOTIFICA_ELEC"))
        ' This is parameter 70.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_NOMBRE_ELEC", OleDbType.VarWChar, 150, "TX_NOMBRE_ELEC"))
        ' This is parameter 71. Up to 10 characters are sent on update.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_CIFNIF_ELEC", OleDbType.VarWChar, 10, "TX_CIFNIF_ELEC"))
        ' This is parameter 72.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_EMAIL_ELEC", OleDbType.VarWChar, 100, "TX_EMAIL_ELEC"))
        ' This is parameter 73. Up to 50 characters are sent on update.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_MOVIL_ELEC", OleDbType.VarWChar, 50, "TX_MOVIL_ELEC"))

        ' This is parameter 74.
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_VOLUMEN_ANUAL", OleDbType.Double, 0, "NU_VOLUMEN_ANUAL"))
        ' This is parameter 75.
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_BALANCE", OleDbType.Double, 0, "NU_BALANCE"))

        ' This is parameter 76, a Double as in the INSERT.
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_EMPLEADOS", OleDbType.Double, 0, "NU_EMPLEADOS"))
        ' This is parameter 77, an Integer.
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_SOCIOS", OleDbType.Integer, 0, "NU_SOCIOS"))

        ' This is parameter 78.
        cmdUpdate.Parameters.Add(New OleDbParameter("NU_TOTAL_INVERSION", OleDbType.Double, 0, "NU_TOTAL_INVERSION"))
        ' This is parameter 79. Its size is 0, so its length is not limited here.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_MATERIAS", OleDbType.VarWChar, 0, "TX_MATERIAS"))
        ' This is parameter 80.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_PRODUCTOS", OleDbType.VarWChar, 0, "TX_PRODUCTOS"))

        ' This is parameter 81.
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_PAIS_IBAN", OleDbType.VarWChar, 2, "CD_PAIS_IBAN"))
        ' This is parameter 82.
        cmdUpdate.Parameters.Add(New OleDbParameter("CD_DC_IBAN", OleDbType.VarWChar, 12, "CD_DC_IBAN"))

        ' This is parameter 83, one character.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_CNUMER", OleDbType.VarWChar, 1, "TX_CNUMER"))
        ' This is parameter 84.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_KMT", OleDbType.VarWChar, 100, "TX_KMT"))
        ' This is parameter 85.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_CNUMER_NOT", OleDbType.VarWChar, 1, "TX_CNUMER_NOT"))
        ' This is parameter 86, the last SET value. Every WHERE parameter comes after it, so
        ' Original_ID_SOLICITUD below is parameter 87.
        cmdUpdate.Parameters.Add(New OleDbParameter("TX_KMT_NOT", OleDbType.VarWChar, 100, "TX_KMT_NOT"))

        ' This parameter starts the WHERE parameters and binds "ID_SOLICITUD = ?".
        ' DataRowVersion.Original makes the adapter send the value as loaded, or as of the last
        ' AcceptChanges, rather than the edited one. The False nullable flag and the zero
        ' precision and scale do not change what is bound for these types.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        ' Each compared column needs two entries in a row: this one for "C = ?" and the one ending
        ' in "1" for "? IS NULL". Both read the same Original value, so they are always equal.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_BANCO", OleDbType.VarWChar, 4, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_BANCO", DataRowVersion.Original, Nothing))
        ' This is the second entry of the CD_BANCO pair. It feeds "? IS NULL". It must stay
        ' directly after its partner, because the two '?' marks sit next to each other in the
        ' WHERE clause.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_BANCO1", OleDbType.VarWChar, 4, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_BANCO", DataRowVersion.Original, Nothing))
        ' Parameters 90 and 91 form the CD_CUENTA_CORRIENTE pair. They follow the two-entry
        ' pattern of CD_BANCO, which takes 88 and 89.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_CUENTA_CORRIENTE", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CUENTA_CORRIENTE", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_CUENTA_CORRIENTE1", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CUENTA_CORRIENTE", DataRowVersion.Original, Nothing))
        ' Parameters 92 and 93 form the CD_DECRETO pair. A row loaded with CD_DECRETO 18 is only
        ' updated while the stored value is still 18, or while both are NULL.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_DECRETO", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DECRETO", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_DECRETO1", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DECRETO", DataRowVersion.Original, Nothing))
        ' Parameters 94 and 95.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_DIGITO_CONTROL", OleDbType.VarWChar, 2, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DIGITO_CONTROL", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_DIGITO_CONTROL1", OleDbType.VarWChar, 2, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DIGITO_CONTROL", DataRowVersion.Original, Nothing))
        ' Parameters 96 and 97.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO", DataRowVersion.Original, Nothing))
        ' Parameters 98 and 99. They are bound as Integer, matching SET parameter 6.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_BANCO", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_BANCO", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_BANCO1", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_BANCO", DataRowVersion.Original, Nothing))
        ' Parameters 100 and 101.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_INV", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_INV", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_INV1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_INV", DataRowVersion.Original, Nothing))
        ' Parameters 102 and 103.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_REP", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_REP", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_REP1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_REP", DataRowVersion.Original, Nothing))
        ' Parameters 104 and 105.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA", DataRowVersion.Original, Nothing))
        ' Parameters 106 and 107.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_BANCO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_BANCO", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_BANCO1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_BANCO", DataRowVersion.Original, Nothing))
        ' Parameters 108 and 109.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_INV", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_INV", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_INV1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_INV", DataRowVersion.Original, Nothing))
        ' Parameters 110 and 111.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_REP", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_REP", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_REP1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_REP", DataRowVersion.Original, Nothing))
        ' Parameters 112 and 113.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_SECTOR", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_SECTOR", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_SECTOR1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_SECTOR", DataRowVersion.Original, Nothing))
        ' Parameters 114 and 115.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_SUCURSAL", OleDbType.VarWChar, 4, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_SUCURSAL", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_SUCURSAL1", OleDbType.VarWChar, 4, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_SUCURSAL", DataRowVersion.Original, Nothing))
        ' Parameters 116 and 117. They read the type as loaded, so an update that changes
        ' CD_TIPO_SOLICITUD still finds its row.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_TIPO_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_TIPO_SOLICITUD1", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", DataRowVersion.Original, Nothing))
        ' Parameters 118 and 119.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_Descripcion", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Descripcion", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_Descripcion1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Descripcion", DataRowVersion.Original, Nothing))
        ' Parameters 120 and 121. The date pairs start here without fAlta, because the WHERE
        ' clause tests fAlta only after TX_TITULO_INVERSION.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_FH_CONSTITUCION", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_CONSTITUCION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_FH_CONSTITUCION1", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_CONSTITUCION", DataRowVersion.Original, Nothing))
        ' Parameters 122 and 123.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_FH_INSCRIPCION", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_INSCRIPCION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_FH_INSCRIPCION1", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_INSCRIPCION", DataRowVersion.Original, Nothing))
        ' Parameters 124 and 125.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_FH_PRESENTACION_DOC", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_PRESENTACION_DOC", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_FH_PRESENTACION_DOC1", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_PRESENTACION_DOC", DataRowVersion.Original, Nothing))
        ' Parameters 126 and 127.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICA", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICA", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICA1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICA", DataRowVersion.Original, Nothing))
        ' Parameters 128 and 129. The test uses "=", so the stored double must equal the loaded
        ' one exactly for the row to match.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_SOLICITADO", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_SOLICITADO", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_SOLICITADO1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_SOLICITADO", DataRowVersion.Original, Nothing))
        ' Parameters 130 and 131.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE_SOLICITADO", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE_SOLICITADO", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE_SOLICITADO1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE_SOLICITADO", DataRowVersion.Original, Nothing))
        ' Parameters 132 and 133.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_BANCO", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_BANCO", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_BANCO1", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_BANCO", DataRowVersion.Original, Nothing))
        ' Parameters 134 and 135.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_NOTIFICACION", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_NOTIFICACION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_NOTIFICACION1", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_NOTIFICACION", DataRowVersion.Original, Nothing))
        ' Parameters 136 and 137.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_SOLICITANTE", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_SOLICITANTE", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_SOLICITANTE1", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_SOLICITANTE", DataRowVersion.Original, Nothing))
        ' Parameters 138 and 139.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_SectorREP", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "SectorREP", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_SectorREP1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "SectorREP", DataRowVersion.Original, Nothing))
        ' Parameters 140 and 141.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO1_REP", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO1_REP", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO1_REP1", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO1_REP", DataRowVersion.Original, Nothing))
        ' Parameters 142 and 143.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO2_REP", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO2_REP", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO2_REP1", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO2_REP", DataRowVersion.Original, Nothing))
        ' Parameters 144 and 145.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_CARGO_REP", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CARGO_REP", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_CARGO_REP1", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CARGO_REP", DataRowVersion.Original, Nothing))
        ' Parameters 146 and 147.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_CIFNIF_REP", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_REP", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_CIFNIF_REP1", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_REP", DataRowVersion.Original, Nothing))
        ' Parameters 148 and 149.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_CIFNIF_SOLICITANTE", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_SOLICITANTE", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_CIFNIF_SOLICITANTE1", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_SOLICITANTE", DataRowVersion.Original, Nothing))
        ' Parameters 150 and 151.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_BANCO", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_BANCO", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_BANCO1", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_BANCO", DataRowVersion.Original, Nothing))
        ' Parameters 152 and 153.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_NOTIFICACION", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_NOTIFICACION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_NOTIFICACION1", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_NOTIFICACION", DataRowVersion.Original, Nothing))
        ' Parameters 154 and 155.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_SOCIAL", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_SOCIAL", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_SOCIAL1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_SOCIAL", DataRowVersion.Original, Nothing))
        ' Parameters 156 and 157.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_EMAIL_NOTIFICACION", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_NOTIFICACION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_EMAIL_NOTIFICACION1", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_NOTIFICACION", DataRowVersion.Original, Nothing))
        ' Parameters 158 and 159.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_EMAIL_SOLICITANTE", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_SOLICITANTE", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_EMAIL_SOLICITANTE1", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_SOLICITANTE", DataRowVersion.Original, Nothing))
        ' Parameters 160 and 161.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_FAX_NOTIFICACION", OleDbType.VarWChar, 12, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_NOTIFICACION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_FAX_NOTIFICACION1", OleDbType.VarWChar, 12, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_NOTIFICACION", DataRowVersion.Original, Nothing))
        ' Parameters 162 and 163.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_FAX_SOLICITANTE", OleDbType.VarWChar, 12, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_SOLICITANTE", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_FAX_SOLICITANTE1", OleDbType.VarWChar, 12, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_SOLICITANTE", DataRowVersion.Original, Nothing))
        ' Parameters 164 and 165.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_LETRAS_DOC", OleDbType.VarWChar, 40, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LETRAS_DOC", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_LETRAS_DOC1", OleDbType.VarWChar, 40, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LETRAS_DOC", DataRowVersion.Original, Nothing))
        ' Parameters 166 and 167.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD", DataRowVersion.Original, Nothing))
        ' Parameters 168 and 169.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD_INV", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_INV", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD_INV1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_INV", DataRowVersion.Original, Nothing))
        ' Parameters 170 and 171.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD_REP", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_REP", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD_REP1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_REP", DataRowVersion.Original, Nothing))
        ' Parameters 172 and 173.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_REP", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_REP", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_REP1", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_REP", DataRowVersion.Original, Nothing))
        ' Parameters 174 and 175.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_SOLICITANTE", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_SOLICITANTE", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_SOLICITANTE1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_SOLICITANTE", DataRowVersion.Original, Nothing))
        ' Parameters 176 and 177.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_OBJETO_SOCIAL", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OBJETO_SOCIAL", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_OBJETO_SOCIAL1", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OBJETO_SOCIAL", DataRowVersion.Original, Nothing))
        ' Parameters 178 and 179.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_PROCEDIMIENTO_DOC", OleDbType.VarWChar, 200, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PROCEDIMIENTO_DOC", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_PROCEDIMIENTO_DOC1", OleDbType.VarWChar, 200, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PROCEDIMIENTO_DOC", DataRowVersion.Original, Nothing))
        ' Parameters 180 and 181.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_TELEFONO_NOTIFICACION", OleDbType.VarWChar, 12, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_NOTIFICACION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_TELEFONO_NOTIFICACION1", OleDbType.VarWChar, 12, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_NOTIFICACION", DataRowVersion.Original, Nothing))
        ' Parameters 182 and 183.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_TELEFONO_SOLICITANTE", OleDbType.VarWChar, 12, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_SOLICITANTE", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_TELEFONO_SOLICITANTE1", OleDbType.VarWChar, 12, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_SOLICITANTE", DataRowVersion.Original, Nothing))
        ' Parameters 184 and 185.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_TITULO_INVERSION", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TITULO_INVERSION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_TITULO_INVERSION1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TITULO_INVERSION", DataRowVersion.Original, Nothing))
        ' Parameters 186 and 187. The fAlta pair goes here, not after Descripcion, because this is
        ' where the WHERE clause tests fAlta.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_fAlta", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "fAlta", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_fAlta1", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "fAlta", DataRowVersion.Original, Nothing))
        ' Parameters 188 and 189. nRIA is the last pair of '?' marks in the WHERE clause, even
        ' though nRIA is at SET position 23.
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_nRIA", OleDbType.VarWChar, 8, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "nRIA", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_nRIA1", OleDbType.VarWChar, 8, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "nRIA", DataRowVersion.Original, Nothing))

        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_TVIA", OleDbType.VarWChar, 2, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TVIA", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_NVIAC", OleDbType.VarWChar, 200, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NVIAC", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_NUMER", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NUMER", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_BLOQ", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_BLOQ", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_ESCA", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ESCA", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_PLAN", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PLAN", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_PUER", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PUER", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_MOVIL", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_MOVIL", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_TVIA_NOT", OleDbType.VarWChar, 2, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TVIA_NOT", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_NVIAC_NOT", OleDbType.VarWChar, 200, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TITULO_INVERSION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_NUMER_NOT", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NUMER_NOT", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_BLOQ_NOT", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_BLOQ_NOT", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_ESCA_NOT", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ESCA_NOT", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_PLAN_NOT", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PLAN_NOT", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_PUER_NOT", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PUER_NOT", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_MOVIL_NOT", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_MOVIL_NOT", DataRowVersion.Original, Nothing))

        cmdUpdate.Parameters.Add(New OleDbParameter("Original_LG_NOTIFICA_ELEC", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_NOTIFICA_ELEC", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_ELEC", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_ELEC", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_CIFNIF_ELEC", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_ELEC", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_EMAIL_ELEC", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_ELEC", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_MOVIL_ELEC", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_MOVIL_ELEC", DataRowVersion.Original, Nothing))

        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_VOLUMEN_ANUAL", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VOLUMEN_ANUAL", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_BALANCE", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_BALANCE", DataRowVersion.Original, Nothing))

        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_EMPLEADOS", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_EMPLEADOS", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_SOCIOS", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_SOCIOS", DataRowVersion.Original, Nothing))

        cmdUpdate.Parameters.Add(New OleDbParameter("Original_NU_TOTAL_INVERSION", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_TOTAL_INVERSION", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_MATERIAS", OleDbType.VarWChar, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_MATERIAS", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_PRODUCTOS", OleDbType.VarWChar, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PRODUCTOS", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_PAIS_IBAN", OleDbType.VarWChar, 2, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PAIS_IBAN", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_CD_DC_IBAN", OleDbType.VarWChar, 12, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DC_IBAN", DataRowVersion.Original, Nothing))

        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_CNUMER", OleDbType.VarWChar, 1, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CNUMER", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_KMT", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_KMT", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_CNUMER_NOT", OleDbType.VarWChar, 1, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CNUMER_NOT", DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New OleDbParameter("Original_TX_KMT_NOT", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_KMT_NOT", DataRowVersion.Original, Nothing))

        ' A Deleted row has no Current version to read, so every value here comes from
        ' DataRowVersion.Original. This WHERE clause compares the same columns, in the same order
        ' and with the same NULL-matching pairs, as the UPDATE's WHERE clause. If the stored row
        ' no longer matches the values it was loaded with, nothing is deleted, and Update raises
        ' DBConcurrencyException just as it does for an edit.
        cmdDelete.CommandText = "DELETE FROM PATCD_SOLICITUDES WHERE (ID_SOLICITUD = ?) AND (CD_BANCO = ? OR ? IS NULL AND CD_BANCO IS NULL) AND (CD_CUENTA_CORRIENTE = ? OR ? IS NULL AND CD_CUENTA_CORRIENTE IS NULL) AND (CD_DECRETO = ? OR ? IS NULL AND CD_DECRETO IS NULL) AND (CD_DIGITO_CONTROL = ? OR ? IS NULL AND CD_DIGITO_CONTROL IS NULL) AND (CD_MUNICIPIO = ? OR ? IS NULL AND CD_MUNICIPIO IS NULL) AND (CD_MUNICIPIO_BANCO = ? OR ? IS NULL AND CD_MUNICIPIO_BANCO IS NULL) AND (CD_MUNICIPIO_INV = ? OR ? IS NULL AND CD_MUNICIPIO_INV IS NULL) AND (CD_MUNICIPIO_REP = ? OR ? IS NULL AND CD_MUNICIPIO_REP IS NULL) AND (CD_PROVINCIA = ? OR ? IS NULL AND CD_PROVINCIA IS NULL) AND (CD_PROVINCIA_BANCO = ? OR ? IS NULL AND CD_PROVINCIA_BANCO IS NULL) AND (CD_PROVINCIA_INV = ? OR ? IS NULL AND CD_PROVINCIA_INV IS NULL) AND (CD_PROVINCIA_REP = ? OR ? IS NULL AND CD_PROVINCIA_REP IS NULL) AND (CD_SECTOR = ? OR ? IS NULL AND CD_SECTOR IS NULL) AND (CD_SUCURSAL = ? OR ? IS NULL AND CD_SUCURSAL IS NULL) AND (CD_TIPO_SOLICITUD = ? OR ? IS NULL AND CD_TIPO_SOLICITUD IS NULL) AND (Descripcion = ? OR ? IS NULL AND Descripcion IS NULL) AND (FH_CONSTITUCION = ? OR ? IS NULL AND FH_CONSTITUCION IS NULL) AND (FH_INSCRIPCION = ? OR ? IS NULL AND FH_INSCRIPCION IS NULL) AND (FH_PRESENTACION_DOC = ? OR ? IS NULL AND FH_PRESENTACION_DOC IS NULL) AND (LG_ECOLOGICA = ? OR ? IS NULL AND LG_ECOLOGICA IS NULL) AND (NU_IMPORTE_SOLICITADO = ? OR ? IS NULL AND NU_IMPORTE_SOLICITADO IS NULL) AND (NU_PORCENTAJE_SOLICITADO = ? OR ? IS NULL AND NU_PORCENTAJE_SOLICITADO IS NULL) AND (NU_POSTAL_BANCO = ? OR ? IS NULL AND NU_POSTAL_BANCO IS NULL) AND (NU_POSTAL_NOTIFICACION = ? OR ? IS NULL AND NU_POSTAL_NOTIFICACION IS NULL) AND (NU_POSTAL_SOLICITANTE = ? OR ? IS NULL AND NU_POSTAL_SOLICITANTE IS NULL) AND (SectorREP = ? OR ? IS NULL AND SectorREP IS NULL) AND (TX_APELLIDO1_REP = ? OR ? IS NULL AND TX_APELLIDO1_REP IS NULL) AND (TX_APELLIDO2_REP = ? OR ? IS NULL AND TX_APELLIDO2_REP IS NULL) AND (TX_CARGO_REP = ? OR ? IS NULL AND TX_CARGO_REP IS NULL) AND (TX_CIFNIF_REP = ? OR ? IS NULL AND TX_CIFNIF_REP IS NULL) AND (TX_CIFNIF_SOLICITANTE = ? OR ? IS NULL AND TX_CIFNIF_SOLICITANTE IS NULL) AND (TX_DOMICILIO_BANCO = ? OR ? IS NULL AND TX_DOMICILIO_BANCO IS NULL) AND (TX_DOMICILIO_NOTIFICACION = ? OR ? IS NULL AND TX_DOMICILIO_NOTIFICACION IS NULL) AND (TX_DOMICILIO_SOCIAL = ? OR ? IS NULL AND TX_DOMICILIO_SOCIAL IS NULL) AND (TX_EMAIL_NOTIFICACION = ? OR ? IS NULL AND TX_EMAIL_NOTIFICACION IS NULL) AND (TX_EMAIL_SOLICITANTE = ? OR ? IS NULL AND TX_EMAIL_SOLICITANTE IS NULL) AND (TX_FAX_NOTIFICACION = ? OR ? IS NULL AND TX_FAX_NOTIFICACION IS NULL) AND (TX_FAX_SOLICITANTE = ? OR ? IS NULL AND TX_FAX_SOLICITANTE IS NULL) AND (TX_LETRAS_DOC = ? OR ? IS NULL AND TX_LETRAS_DOC IS NULL) AND (TX_LOCALIDAD = ? OR ? IS NULL AND TX_LOCALIDAD IS NULL) AND (TX_LOCALIDAD_INV = ? OR ? IS NULL AND TX_LOCALIDAD_INV IS NULL) AND (TX_LOCALIDAD_REP = ? OR ? IS NULL AND TX_LOCALIDAD_REP IS NULL) AND (TX_NOMBRE_REP = ? OR ? IS NULL AND TX_NOMBRE_REP IS NULL) AND (TX_NOMBRE_SOLICITANTE = ? OR ? IS NULL AND TX_NOMBRE_SOLICITANTE IS NULL) AND (TX_OBJETO_SOCIAL = ? OR ? IS NULL AND TX_OBJETO_SOCIAL IS NULL) AND (TX_PROCEDIMIENTO_DOC = ? OR ? IS NULL AND TX_PROCEDIMIENTO_DOC IS NULL) AND (TX_TELEFONO_NOTIFICACION = ? OR ? IS NULL AND TX_TELEFONO_NOTIFICACION IS NULL) AND (TX_TELEFONO_SOLICITANTE = ? OR ? IS NULL AND TX_TELEFONO_SOLICITANTE IS NULL) AND (TX_TITULO_INVERSION = ? OR ? IS NULL AND TX_TITULO_INVERSION IS NULL) AND (fAlta = ? OR ? IS NULL AND fAlta IS NULL) AND (nRIA = ? OR ? IS NULL AND nRIA IS NULL)"
        ' cmdDelete shares conn with the other commands, so a save that inserts, updates and
        ' deletes rows runs all three kinds of statement over one connection.
        cmdDelete.Connection = conn

        ' The DELETE has no SET part, so its parameter list starts directly with the id. After the
        ' id, each compared column takes one pair of entries, in the same order as its two '?'
        ' marks in the WHERE clause.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        ' Each position here is 86 lower than in the UPDATE, because the DELETE has no SET values.
        ' For example, the CD_BANCO pair is 2 and 3 here, against 88 and 89 there.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_BANCO", OleDbType.VarWChar, 4, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_BANCO", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_BANCO1", OleDbType.VarWChar, 4, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_BANCO", DataRowVersion.Original, Nothing))
        ' Parameters 4 and 5.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_CUENTA_CORRIENTE", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CUENTA_CORRIENTE", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_CUENTA_CORRIENTE1", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CUENTA_CORRIENTE", DataRowVersion.Original, Nothing))
        ' Parameters 6 and 7. A row loaded with a NULL CD_DECRETO is matched through the second
        ' entry and its "? IS NULL" test.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_DECRETO", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DECRETO", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_DECRETO1", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DECRETO", DataRowVersion.Original, Nothing))
        ' Parameters 8 and 9.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_DIGITO_CONTROL", OleDbType.VarWChar, 2, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DIGITO_CONTROL", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_DIGITO_CONTROL1", OleDbType.VarWChar, 2, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_DIGITO_CONTROL", DataRowVersion.Original, Nothing))
        ' Parameters 10 and 11.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO", DataRowVersion.Original, Nothing))
        ' Parameters 12 and 13, bound as Integer.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_BANCO", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_BANCO", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_BANCO1", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_BANCO", DataRowVersion.Original, Nothing))
        ' Parameters 14 and 15.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_INV", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_INV", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_INV1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_INV", DataRowVersion.Original, Nothing))
        ' Parameters 16 and 17.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_REP", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_REP", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_MUNICIPIO_REP1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_REP", DataRowVersion.Original, Nothing))
        ' Parameters 18 and 19.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA", DataRowVersion.Original, Nothing))
        ' Parameters 20 and 21.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_BANCO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_BANCO", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_BANCO1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_BANCO", DataRowVersion.Original, Nothing))
        ' Parameters 22 and 23.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_INV", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_INV", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_INV1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_INV", DataRowVersion.Original, Nothing))
        ' Parameters 24 and 25.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_REP", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_REP", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_PROVINCIA_REP1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_REP", DataRowVersion.Original, Nothing))
        ' Parameters 26 and 27.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_SECTOR", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_SECTOR", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_SECTOR1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_SECTOR", DataRowVersion.Original, Nothing))
        ' Parameters 28 and 29.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_SUCURSAL", OleDbType.VarWChar, 4, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_SUCURSAL", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_SUCURSAL1", OleDbType.VarWChar, 4, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_SUCURSAL", DataRowVersion.Original, Nothing))
        ' Parameters 30 and 31.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_TIPO_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_CD_TIPO_SOLICITUD1", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", DataRowVersion.Original, Nothing))
        ' Parameters 32 and 33.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_Descripcion", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Descripcion", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_Descripcion1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Descripcion", DataRowVersion.Original, Nothing))
        ' Parameters 34 and 35. As in the UPDATE, fAlta is not tested here but near the end.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_FH_CONSTITUCION", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_CONSTITUCION", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_FH_CONSTITUCION1", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_CONSTITUCION", DataRowVersion.Original, Nothing))
        ' Parameters 36 and 37.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_FH_INSCRIPCION", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_INSCRIPCION", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_FH_INSCRIPCION1", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_INSCRIPCION", DataRowVersion.Original, Nothing))
        ' Parameters 38 and 39.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_FH_PRESENTACION_DOC", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_PRESENTACION_DOC", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_FH_PRESENTACION_DOC1", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_PRESENTACION_DOC", DataRowVersion.Original, Nothing))
        ' Parameters 40 and 41.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICA", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICA", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICA1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICA", DataRowVersion.Original, Nothing))
        ' Parameters 42 and 43, compared exactly with "=".
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_SOLICITADO", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_SOLICITADO", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE_SOLICITADO1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE_SOLICITADO", DataRowVersion.Original, Nothing))
        ' Parameters 44 and 45.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE_SOLICITADO", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE_SOLICITADO", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_PORCENTAJE_SOLICITADO1", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE_SOLICITADO", DataRowVersion.Original, Nothing))
        ' Parameters 46 and 47.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_BANCO", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_BANCO", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_BANCO1", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_BANCO", DataRowVersion.Original, Nothing))
        ' Parameters 48 and 49.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_NOTIFICACION", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_NOTIFICACION", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_NOTIFICACION1", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_NOTIFICACION", DataRowVersion.Original, Nothing))
        ' Parameters 50 and 51.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_SOLICITANTE", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_SOLICITANTE", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_POSTAL_SOLICITANTE1", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_SOLICITANTE", DataRowVersion.Original, Nothing))
        ' Parameters 52 and 53.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_SectorREP", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "SectorREP", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_SectorREP1", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "SectorREP", DataRowVersion.Original, Nothing))
        ' Parameters 54 and 55.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO1_REP", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO1_REP", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO1_REP1", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO1_REP", DataRowVersion.Original, Nothing))
        ' Parameters 56 and 57.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO2_REP", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO2_REP", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_APELLIDO2_REP1", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO2_REP", DataRowVersion.Original, Nothing))
        ' Parameters 58 and 59.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_CARGO_REP", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CARGO_REP", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_CARGO_REP1", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CARGO_REP", DataRowVersion.Original, Nothing))
        ' Parameters 60 and 61.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_CIFNIF_REP", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_REP", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_CIFNIF_REP1", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_REP", DataRowVersion.Original, Nothing))
        ' Parameters 62 and 63.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_CIFNIF_SOLICITANTE", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_SOLICITANTE", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_CIFNIF_SOLICITANTE1", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_SOLICITANTE", DataRowVersion.Original, Nothing))
        ' Parameters 64 and 65.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_BANCO", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_BANCO", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_BANCO1", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_BANCO", DataRowVersion.Original, Nothing))
        ' Parameters 66 and 67.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_NOTIFICACION", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_NOTIFICACION", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_NOTIFICACION1", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_NOTIFICACION", DataRowVersion.Original, Nothing))
        ' Parameters 68 and 69.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_SOCIAL", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_SOCIAL", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_DOMICILIO_SOCIAL1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_SOCIAL", DataRowVersion.Original, Nothing))
        ' Parameters 70 and 71.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_EMAIL_NOTIFICACION", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_NOTIFICACION", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_EMAIL_NOTIFICACION1", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_NOTIFICACION", DataRowVersion.Original, Nothing))
        ' Parameters 72 and 73.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_EMAIL_SOLICITANTE", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_SOLICITANTE", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_EMAIL_SOLICITANTE1", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_SOLICITANTE", DataRowVersion.Original, Nothing))
        ' Parameters 74 and 75.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_FAX_NOTIFICACION", OleDbType.VarWChar, 12, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_NOTIFICACION", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_FAX_NOTIFICACION1", OleDbType.VarWChar, 12, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_NOTIFICACION", DataRowVersion.Original, Nothing))
        ' Parameters 76 and 77.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_FAX_SOLICITANTE", OleDbType.VarWChar, 12, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_SOLICITANTE", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_FAX_SOLICITANTE1", OleDbType.VarWChar, 12, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_SOLICITANTE", DataRowVersion.Original, Nothing))
        ' Parameters 78 and 79.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_LETRAS_DOC", OleDbType.VarWChar, 40, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LETRAS_DOC", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_LETRAS_DOC1", OleDbType.VarWChar, 40, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LETRAS_DOC", DataRowVersion.Original, Nothing))
        ' Parameters 80 and 81.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD", DataRowVersion.Original, Nothing))
        ' Parameters 82 and 83.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD_INV", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_INV", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD_INV1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_INV", DataRowVersion.Original, Nothing))
        ' Parameters 84 and 85.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD_REP", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_REP", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_LOCALIDAD_REP1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_REP", DataRowVersion.Original, Nothing))
        ' Parameters 86 and 87.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_REP", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_REP", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_REP1", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_REP", DataRowVersion.Original, Nothing))
        ' Parameters 88 and 89.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_SOLICITANTE", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_SOLICITANTE", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_SOLICITANTE1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_SOLICITANTE", DataRowVersion.Original, Nothing))
        ' Parameters 90 and 91.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_OBJETO_SOCIAL", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OBJETO_SOCIAL", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_OBJETO_SOCIAL1", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OBJETO_SOCIAL", DataRowVersion.Original, Nothing))
        ' Parameters 92 and 93.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_PROCEDIMIENTO_DOC", OleDbType.VarWChar, 200, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PROCEDIMIENTO_DOC", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_PROCEDIMIENTO_DOC1", OleDbType.VarWChar, 200, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PROCEDIMIENTO_DOC", DataRowVersion.Original, Nothing))
        ' Parameters 94 and 95.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_TELEFONO_NOTIFICACION", OleDbType.VarWChar, 12, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_NOTIFICACION", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_TELEFONO_NOTIFICACION1", OleDbType.VarWChar, 12, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_NOTIFICACION", DataRowVersion.Original, Nothing))
        ' Parameters 96 and 97.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_TELEFONO_SOLICITANTE", OleDbType.VarWChar, 12, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_SOLICITANTE", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_TELEFONO_SOLICITANTE1", OleDbType.VarWChar, 12, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_SOLICITANTE", DataRowVersion.Original, Nothing))
        ' Parameters 98 and 99.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_TITULO_INVERSION", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TITULO_INVERSION", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_TITULO_INVERSION1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TITULO_INVERSION", DataRowVersion.Original, Nothing))
        ' Parameters 100 and 101, the fAlta pair, placed where the WHERE clause tests fAlta.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_fAlta", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "fAlta", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_fAlta1", OleDbType.DBDate, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "fAlta", DataRowVersion.Original, Nothing))
        ' Parameters 102 and 103, the nRIA pair, which closes the DELETE's WHERE clause.
        cmdDelete.Parameters.Add(New OleDbParameter("Original_nRIA", OleDbType.VarWChar, 8, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "nRIA", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_nRIA1", OleDbType.VarWChar, 8, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "nRIA", DataRowVersion.Original, Nothing))

        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_TVIA", OleDbType.VarWChar, 2, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TVIA", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_NVIAC", OleDbType.VarWChar, 200, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NVIAC", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_NUMER", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NUMER", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_BLOQ", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_BLOQ", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_ESCA", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ESCA", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_PLAN", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PLAN", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_PUER", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PUER", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_MOVIL", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_MOVIL", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_TVIA_NOT", OleDbType.VarWChar, 2, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TVIA_NOT", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_NVIAC_NOT", OleDbType.VarWChar, 200, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TITULO_INVERSION", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_NUMER_NOT", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NUMER_NOT", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_BLOQ_NOT", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_BLOQ_NOT", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_ESCA_NOT", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ESCA_NOT", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_PLAN_NOT", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PLAN_NOT", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_PUER_NOT", OleDbType.VarWChar, 3, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PUER_NOT", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_MOVIL_NOT", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_MOVIL_NOT", DataRowVersion.Original, Nothing))

        cmdDelete.Parameters.Add(New OleDbParameter("Original_LG_NOTIFICA_ELEC", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_NOTIFICA_ELEC", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_NOMBRE_ELEC", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_ELEC", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_CIFNIF_ELEC", OleDbType.VarWChar, 10, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_ELEC", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_EMAIL_ELEC", OleDbType.VarWChar, 100, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_ELEC", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_MOVIL_ELEC", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_MOVIL_ELEC", DataRowVersion.Original, Nothing))

        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_VOLUMEN_ANUAL", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VOLUMEN_ANUAL", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_BALANCE", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_BALANCE", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_EMPLEADOS", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_EMPLEADOS", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_SOCIOS", OleDbType.Integer, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_SOCIOS", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_NU_TOTAL_INVERSION", OleDbType.Double, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_TOTAL_INVERSION", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_MATERIAS", OleDbType.VarWChar, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_MATERIAS", DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New OleDbParameter("Original_TX_PRODUCTOS", OleDbType.VarWChar, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PRODUCTOS", DataRowVersion.Original, Nothing))

        ' Update picks the command by RowState. Added rows use InsertCommand, Modified rows use
        ' UpdateCommand, and Deleted rows use DeleteCommand. Unchanged rows are not sent. Fill
        ' uses only SelectCommand.
        adaptador.DeleteCommand = cmdDelete
        ' Nothing here generates an id, so a new row must already hold its ID_SOLICITUD before
        ' cmdInsert runs. ObtieneSiguienteId returns such a value: the highest stored id plus one,
        ' or 1 for an empty table. If Update fails on one row, the rows it already sent stay sent,
        ' and GuardarSolicitudes only reports False.
        adaptador.InsertCommand = cmdInsert
        ' GuardarSolicitudes builds its adapter with idSolicitud 0 and bAlegacion False, so that
        ' adapter's SELECT carries only the tipo filter. Update never runs the SELECT, so the
        ' filter does not limit which rows are saved.
        adaptador.SelectCommand = cmdSelect
        ' ObtenerSolicitudes and GuardarSolicitudes each build their own adapter through this
        ' method. The concurrency checks still work, because the Original values travel in the
        ' DataSet's rows, not in the adapter. After a successful Update the rows are accepted, so
        ' their Original values become the saved ones for the next save.
        adaptador.UpdateCommand = cmdUpdate

        ' The adapter is returned without opening conn or running any command. The caller owns the
        ' adapter and its commands.
        Return adaptador

    End Function

End Class
