Partial Public Class SolicitudesPago

    ''' <summary>
    ''' Builds an adapter whose four commands read and write PATCD_SOLICITUDES_PAGO. Nothing runs
    ''' here; the caller fills or updates through the returned adapter. With idSolicitudPago left at
    ''' 0 the select returns every row. Any other value, negative included, restricts it to that one
    ''' ID_SOLICITUD_PAGO, so 0 can never be used to fetch a single row.
    ''' </summary>
    Private Function GetAdapterSolicitudPago(Optional ByVal idSolicitudPago As Integer = 0) As OleDb.OleDbDataAdapter

        'Create Adapter
        Dim adapter As New OleDb.OleDbDataAdapter()
        ' Declare Data Command Objects
        Dim dataCmdSelect As New OleDb.OleDbCommand
        ' Insert, update and delete are built up front even when only reading. Adapter.Update
        ' needs a command for each row state it meets, and all four share the same conn.
        Dim dataCmdInsert As New OleDb.OleDbCommand
        ' Rows in the Modified state are sent through this command. Its text sets every column
        ' from the row's new values, but it matches the stored row only while the checked columns
        ' still hold what was loaded. One statement therefore both writes the change and detects a
        ' conflicting change.
        Dim dataCmdUpdate As New OleDb.OleDbCommand
        ' Rows in the Deleted state are sent through this command. A deleted DataRow no longer has
        ' a Current version, which is why every value bound to this command reads the Original
        ' version.
        Dim dataCmdDelete As New OleDb.OleDbCommand
        ' Set Select Command
        ' provide select command text
        dataCmdSelect.CommandText = "SELECT CD_MUNICIPIO, CD_MUNICIPIO_REP, CD_PROVINCIA, CD_PROVINCIA_REP, CD_TIPO_SOLICITUD, CD_TIPO_SOLICITUD_AYUDA, Descripcion, Expediente, FAlta, FH_INICIO_ACTUACION, " & _
        "FH_LIMITE_FIN, FH_LIMITE_JUSTIFICA, FH_RESOLUCION, ID_SOLICITUD, ID_SOLICITUD_PAGO, LG_ECOLOGICO, LG_ULTIMO_PAGO, NU_INVERSION_ACEPTADA, NU_PAGO, NU_POSTAL_NOTIFICACION, " & _
        "NU_POSTAL_SOLICITANTE, NU_SUBVENCION_CONCEDIDA, TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP, TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, TX_DOMICILIO_NOTIFICACION, " & _
        "TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, TX_EMAIL_SOLICITANTE, TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, TX_LOCALIDAD, TX_LOCALIDAD_REP, TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, " & _
        "TX_TELEFONO_NOTIFICACION, TX_TELEFONO_SOLICITANTE, IE_JUSTIFICADA " & _
        " , TX_TVIA,TX_NVIAC , TX_NUMER, TX_BLOQ , TX_ESCA, TX_PLAN, TX_PUER,TX_MOVIL,TX_TVIA_NOT " & _
        " , TX_NVIAC_NOT, TX_NUMER_NOT, TX_BLOQ_NOT,TX_ESCA_NOT, TX_PLAN_NOT " & _
        " , TX_PUER_NOT, TX_MOVIL_NOT, TX_KMT, TX_CNUMER, TX_KMT_NOT, TX_CNUMER_NOT " & _
        "FROM PATCD_SOLICITUDES_PAGO"
        ' Fill opens conn if it is closed and closes it again afterwards. It leaves an already
        ' open connection open.
        dataCmdSelect.Connection = conn
        ' 0 is the "no filter" value. The WHERE is appended only for a real ID, so the unfiltered
        ' text has no trailing clause.
        If idSolicitudPago <> 0 Then 'RECUPERAR
            ' Plain concatenation is enough because the base text ends at the FROM clause and has
            ' no WHERE or ORDER BY of its own. No ORDER BY is added, so row order in the
            ' unfiltered case is whatever the database returns.
            dataCmdSelect.CommandText = dataCmdSelect.CommandText & _
            " WHERE ID_SOLICITUD_PAGO=?"
            ' OleDb binds "?" markers by position and ignores the parameter name. This single
            ' parameter lines up with the only marker. Its type is inferred from the Integer value
            ' passed in.
            dataCmdSelect.Parameters.Add(New OleDb.OleDbParameter("ID_SOLICITUD_PAGO", idSolicitudPago))
        End If

        ' Set InsertCommand and parameters.
        dataCmdInsert.CommandText = "INSERT INTO PATCD_SOLICITUDES_PAGO(CD_MUNICIPIO, CD_MUNICIPIO_REP, CD_PROVINCIA, CD_PROVINCIA_REP, CD_TIPO_SOLICITUD, CD_TIPO_SOLICITUD_AYUDA, Descripcion, " & _
                                       "Expediente, FAlta, FH_INICIO_ACTUACION, FH_LIMITE_FIN, FH_LIMITE_JUSTIFICA, FH_RESOLUCION, ID_SOLICITUD, ID_SOLICITUD_PAGO, LG_ECOLOGICO, LG_ULTIMO_PAGO, " & _
                                       "NU_INVERSION_ACEPTADA, NU_PAGO, NU_POSTAL_NOTIFICACION, NU_POSTAL_SOLICITANTE, NU_SUBVENCION_CONCEDIDA, TX_APELLIDO1_REP, TX_APELLIDO2_REP, " & _
                                       "TX_CARGO_REP, TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, TX_DOMICILIO_NOTIFICACION, TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, TX_EMAIL_SOLICITANTE, " & _
                                       "TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, TX_LOCALIDAD, TX_LOCALIDAD_REP, TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, TX_TELEFONO_NOTIFICACION, " & _
                                       "TX_TELEFONO_SOLICITANTE, IE_JUSTIFICADA," & _
                                          " TX_TVIA, TX_NVIAC, TX_NUMER, TX_BLOQ, TX_ESCA, TX_PLAN, TX_PUER, TX_MOVIL, TX_TVIA_NOT " & _
                                            ",TX_NVIAC_NOT, TX_NUMER_NOT, TX_BLOQ_NOT,TX_ESCA_NOT, TX_PLAN_NOT, " & _
                                            " TX_PUER_NOT, TX_MOVIL_NOT, TX_KMT, TX_CNUMER, TX_KMT_NOT, TX_CNUMER_NOT) " & _
                                            "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?,  ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
                                       "?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        ' The insert writes ID_SOLICITUD_PAGO from the row like any other column. The row's key is
        ' never read back from the database, so the DataRow keeps whatever key the caller set
        ' before Update.
        dataCmdInsert.Connection = conn

        ' The insert's parameters must be added in exactly the order of the column list above.
        ' Both the list and these Add calls hold 60 entries, from CD_MUNICIPIO through
        ' TX_CNUMER_NOT. Inserting, dropping or reordering one shifts every later value into the
        ' wrong column, with no error when the types happen to be compatible. Each parameter takes
        ' its value from the DataRow column named by its last argument, using the Current version.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("CD_MUNICIPIO", OleDb.OleDbType.SmallInt, 0, "CD_MUNICIPIO"))
        ' CD_MUNICIPIO above is SmallInt but CD_MUNICIPIO_REP is Integer. A value outside
        ' -32768..32767 fits the representative's code but not the applicant's.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("CD_MUNICIPIO_REP", OleDb.OleDbType.Integer, 0, "CD_MUNICIPIO_REP"))
        ' SmallInt again. Province codes for the applicant must stay within -32768..32767, while
        ' the _REP variant is a full Integer.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("CD_PROVINCIA", OleDb.OleDbType.SmallInt, 0, "CD_PROVINCIA"))
        ' CD_PROVINCIA_REP is a full Integer, while CD_PROVINCIA just before it is SmallInt. A
        ' value such as 40000 fits the representative's column but not the applicant's. This is
        ' the 4th entry of the column list, counting CD_MUNICIPIO as 1.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("CD_PROVINCIA_REP", OleDb.OleDbType.Integer, 0, "CD_PROVINCIA_REP"))
        ' CD_TIPO_SOLICITUD, 5th in the column list, is a 32-bit Integer and accepts any value
        ' from -2147483648 to 2147483647.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("CD_TIPO_SOLICITUD", OleDb.OleDbType.Integer, 0, "CD_TIPO_SOLICITUD"))
        ' ObtenerGeneracionSPCalidadGAIA reads this column back through the select with CStr and
        ' copies the text into records 20 and 21. A null stored here makes that CStr throw, and
        ' the export then returns no tables.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("CD_TIPO_SOLICITUD_AYUDA", OleDb.OleDbType.Integer, 0, "CD_TIPO_SOLICITUD_AYUDA"))
        ' VarWChar is a variable-length Unicode string. The number is the parameter size in
        ' characters. For the fixed-size types with 0 (SmallInt, Integer, DBDate) the size plays
        ' no part.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("Descripcion", OleDb.OleDbType.VarWChar, 150, "Descripcion"))
        ' Expediente, 8th in the column list, holds up to 50 characters. The short case code in
        ' ObtenerGeneracionSPCalidadGAIA is cut from characters 6 to 16 of this text. A shorter
        ' value written here is stored without complaint and fails only later, at generation.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("Expediente", OleDb.OleDbType.VarWChar, 50, "Expediente"))
        ' DBDate carries a date only, with no time of day. A DataRow value with a time part is
        ' sent as its date.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("FAlta", OleDb.OleDbType.DBDate, 0, "FAlta"))
        ' FH_INICIO_ACTUACION follows FAlta with the same DBDate type. Swapping these two Add
        ' calls would raise no error, because binding is by position and the types agree, and each
        ' date would land in the other's column.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("FH_INICIO_ACTUACION", OleDb.OleDbType.DBDate, 0, "FH_INICIO_ACTUACION"))
        ' A DBNull in the row's FH_LIMITE_FIN is passed on as a database null, so an empty
        ' deadline is stored as null and not as some default date.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("FH_LIMITE_FIN", OleDb.OleDbType.DBDate, 0, "FH_LIMITE_FIN"))
        ' FH_LIMITE_JUSTIFICA is the 12th entry of the column list. To check the list against
        ' these Add calls after an edit, count both from CD_MUNICIPIO as 1.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("FH_LIMITE_JUSTIFICA", OleDb.OleDbType.DBDate, 0, "FH_LIMITE_JUSTIFICA"))
        ' FH_RESOLUCION ends the run of five DBDate columns, positions 9 to 13 of the column list.
        ' The next entry goes back to Integer.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("FH_RESOLUCION", OleDb.OleDbType.DBDate, 0, "FH_RESOLUCION"))
        ' ID_SOLICITUD links this payment request to its request row.
        ' ObtenerGeneracionSPCalidadGAIA reads it back to look up the joined bank account code in
        ' PATCD_SOLICITUDES, and to fill Numero de solicitud in record 20.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("ID_SOLICITUD", OleDb.OleDbType.Integer, 0, "ID_SOLICITUD"))
        ' The payment request key is supplied by the caller as a plain Integer parameter, not
        ' produced by this statement.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("ID_SOLICITUD_PAGO", OleDb.OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))
        ' The LG_ flags travel as SmallInt, so the DataRow column must hold a value convertible to
        ' Int16. A Boolean column is only accepted as far as the provider converts it.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("LG_ECOLOGICO", OleDb.OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        ' LG_ULTIMO_PAGO is the 17th column. ObtenerGeneracionSPCalidadGAIA reads it back with
        ' CStr and compares it with True to write S or N in record 21. A null stored here makes
        ' that export throw and return no tables.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("LG_ULTIMO_PAGO", OleDb.OleDbType.SmallInt, 0, "LG_ULTIMO_PAGO"))
        ' The accepted investment is sent as text, not as a number. NU_SUBVENCION_CONCEDIDA below
        ' is sent the same way.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("NU_INVERSION_ACEPTADA", OleDb.OleDbType.VarWChar, 50, "NU_INVERSION_ACEPTADA"))
        ' NU_PAGO, position 19, becomes NumTramo in ObtenerGeneracionSPCalidadGAIA. That value
        ' fills the Tramo field of every record 21, 22, 24, 26 and 27 for the request.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("NU_PAGO", OleDb.OleDbType.Integer, 0, "NU_PAGO"))
        ' Postal codes travel as Integer, so a leading zero in the row's value cannot survive. A
        ' code entered as 04001 is stored as 4001. NU_POSTAL_NOTIFICACION is position 20.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("NU_POSTAL_NOTIFICACION", OleDb.OleDbType.Integer, 0, "NU_POSTAL_NOTIFICACION"))
        ' NU_POSTAL_SOLICITANTE, position 21, has the same Integer typing as the notification
        ' postal code before it, so the same loss of leading zeros applies.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("NU_POSTAL_SOLICITANTE", OleDb.OleDbType.Integer, 0, "NU_POSTAL_SOLICITANTE"))
        ' Sent as text like NU_INVERSION_ACEPTADA. Formatting of the amount is whatever the
        ' DataRow holds.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("NU_SUBVENCION_CONCEDIDA", OleDb.OleDbType.VarWChar, 50, "NU_SUBVENCION_CONCEDIDA"))
        ' TX_APELLIDO1_REP is position 23. ObtenerGeneracionSPCalidadGAIA builds the name in
        ' record 20 from TX_NOMBRE_REP, a space, this surname, a space and TX_APELLIDO2_REP, in
        ' that order.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_APELLIDO1_REP", OleDb.OleDbType.VarWChar, 100, "TX_APELLIDO1_REP"))
        ' TX_APELLIDO2_REP, position 24, is the last part of that joined name. An empty string
        ' here still leaves the trailing space in the name.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_APELLIDO2_REP", OleDb.OleDbType.VarWChar, 100, "TX_APELLIDO2_REP"))
        ' TX_CARGO_REP, position 25, takes up to 100 characters. No record built by
        ' ObtenerGeneracionSPCalidadGAIA copies it.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_CARGO_REP", OleDb.OleDbType.VarWChar, 100, "TX_CARGO_REP"))
        ' TX_CIFNIF_REP, position 26, is declared at 10 characters. ObtenerGeneracionSPCalidadGAIA
        ' sends it as CIF in record 20 and as C.I.F. Beneficiario in every record 21.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_CIFNIF_REP", OleDb.OleDbType.VarWChar, 10, "TX_CIFNIF_REP"))
        ' TX_CIFNIF_SOLICITANTE is the applicant's own identifier, kept apart from the
        ' representative's in the entry before it. The export reads only TX_CIFNIF_REP.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_CIFNIF_SOLICITANTE", OleDb.OleDbType.VarWChar, 10, "TX_CIFNIF_SOLICITANTE"))
        ' TX_DOMICILIO_NOTIFICACION, position 28, is declared at 100 characters.
        ' TX_DOMICILIO_SOCIAL after it is declared at 150, so the two address columns do not share
        ' a size.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_DOMICILIO_NOTIFICACION", OleDb.OleDbType.VarWChar, 100, "TX_DOMICILIO_NOTIFICACION"))
        ' TX_DOMICILIO_SOCIAL is position 29. Like every text parameter here, it sends the row's
        ' string as it stands and does no trimming or reformatting on the way.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_DOMICILIO_SOCIAL", OleDb.OleDbType.VarWChar, 150, "TX_DOMICILIO_SOCIAL"))
        ' The two e-mail columns, positions 30 and 31, are both declared at 100 characters.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_EMAIL_NOTIFICACION", OleDb.OleDbType.VarWChar, 100, "TX_EMAIL_NOTIFICACION"))
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_EMAIL_SOLICITANTE", OleDb.OleDbType.VarWChar, 100, "TX_EMAIL_SOLICITANTE"))
        ' Fax and telephone columns are declared at 12 characters. A number stored with spaces or
        ' a prefix has to fit within those 12 in total.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_FAX_NOTIFICACION", OleDb.OleDbType.VarWChar, 12, "TX_FAX_NOTIFICACION"))
        ' TX_FAX_SOLICITANTE, position 33, is the applicant's fax and uses the same 12-character
        ' size as the notification fax before it.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_FAX_SOLICITANTE", OleDb.OleDbType.VarWChar, 12, "TX_FAX_SOLICITANTE"))
        ' TX_LOCALIDAD, position 34, and TX_LOCALIDAD_REP after it both take up to 150 characters.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_LOCALIDAD", OleDb.OleDbType.VarWChar, 150, "TX_LOCALIDAD"))
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_LOCALIDAD_REP", OleDb.OleDbType.VarWChar, 150, "TX_LOCALIDAD_REP"))
        ' TX_NOMBRE_REP, position 36, is declared at 100 characters, shorter than the 150 for
        ' TX_NOMBRE_SOLICITANTE. It is the first part of the name in record 20 of the export.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_NOMBRE_REP", OleDb.OleDbType.VarWChar, 100, "TX_NOMBRE_REP"))
        ' TX_NOMBRE_SOLICITANTE, position 37, holds the applicant's name, which is separate from
        ' the representative's name that the export uses.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_NOMBRE_SOLICITANTE", OleDb.OleDbType.VarWChar, 150, "TX_NOMBRE_SOLICITANTE"))
        ' The two telephone columns, positions 38 and 39, close the first block just before
        ' IE_JUSTIFICADA at position 40.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_TELEFONO_NOTIFICACION", OleDb.OleDbType.VarWChar, 12, "TX_TELEFONO_NOTIFICACION"))
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_TELEFONO_SOLICITANTE", OleDb.OleDbType.VarWChar, 12, "TX_TELEFONO_SOLICITANTE"))
        ' IE_JUSTIFICADA is the justification status. It is a string of up to 50 characters, not a
        ' flag, so its values are whatever text the callers store.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("IE_JUSTIFICADA", OleDb.OleDbType.VarWChar, 50, "IE_JUSTIFICADA"))

        ' This second block follows the same order as the trailing part of the INSERT column list,
        ' starting at TX_TVIA. The _NOT group repeats the same fields for the notification
        ' address.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_TVIA", OleDb.OleDbType.VarWChar, 2, "TX_TVIA"))
        ' TX_NVIAC, position 42, is the widest column in this block at 200 characters.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_NVIAC", OleDb.OleDbType.VarWChar, 200, "TX_NVIAC"))
        ' TX_NUMER, TX_BLOQ, TX_ESCA, TX_PLAN and TX_PUER are each declared at 3 characters. They
        ' sit at positions 43 to 47.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_NUMER", OleDb.OleDbType.VarWChar, 3, "TX_NUMER"))
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_BLOQ", OleDb.OleDbType.VarWChar, 3, "TX_BLOQ"))
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_ESCA", OleDb.OleDbType.VarWChar, 3, "TX_ESCA"))
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_PLAN", OleDb.OleDbType.VarWChar, 3, "TX_PLAN"))
        ' TX_PUER closes the run of 3-character address parts. The mobile number after it is
        ' declared far wider.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_PUER", OleDb.OleDbType.VarWChar, 3, "TX_PUER"))
        ' TX_MOVIL, position 48, is declared at 50 characters, much wider than the 12 allowed for
        ' the fixed telephone columns.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_MOVIL", OleDb.OleDbType.VarWChar, 50, "TX_MOVIL"))
        ' TX_TVIA_NOT opens the notification-address group at position 49. It mirrors TX_TVIA at
        ' position 41 with the same 2-character size.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_TVIA_NOT", OleDb.OleDbType.VarWChar, 2, "TX_TVIA_NOT"))
        ' TX_NVIAC_NOT, position 50, keeps the 200-character size of TX_NVIAC.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_NVIAC_NOT", OleDb.OleDbType.VarWChar, 200, "TX_NVIAC_NOT"))
        ' TX_NUMER_NOT to TX_PUER_NOT, positions 51 to 55, keep the 3-character sizes of their
        ' plain counterparts.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_NUMER_NOT", OleDb.OleDbType.VarWChar, 3, "TX_NUMER_NOT"))
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_BLOQ_NOT", OleDb.OleDbType.VarWChar, 3, "TX_BLOQ_NOT"))
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_ESCA_NOT", OleDb.OleDbType.VarWChar, 3, "TX_ESCA_NOT"))
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_PLAN_NOT", OleDb.OleDbType.VarWChar, 3, "TX_PLAN_NOT"))
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_PUER_NOT", OleDb.OleDbType.VarWChar, 3, "TX_PUER_NOT"))
        ' TX_MOVIL_NOT, position 56, ends the mirrored group. The four entries after it alternate
        ' plain and notification columns, as the column list does.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_MOVIL_NOT", OleDb.OleDbType.VarWChar, 50, "TX_MOVIL_NOT"))
        ' TX_KMT, position 57, takes up to 100 characters, as does TX_KMT_NOT at position 59.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_KMT", OleDb.OleDbType.VarWChar, 100, "TX_KMT"))
        ' TX_CNUMER and TX_CNUMER_NOT take a single character.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_CNUMER", OleDb.OleDbType.VarWChar, 1, "TX_CNUMER"))
        ' TX_KMT_NOT comes after TX_CNUMER and not straight after TX_KMT, because the column list
        ' alternates the plain and _NOT pairs at this point.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_KMT_NOT", OleDb.OleDbType.VarWChar, 100, "TX_KMT_NOT"))
        ' TX_CNUMER_NOT is the 60th and last insert parameter. It matches the last column before
        ' the closing parenthesis of the column list.
        dataCmdInsert.Parameters.Add(New OleDb.OleDbParameter("TX_CNUMER_NOT", OleDb.OleDbType.VarWChar, 1, "TX_CNUMER_NOT"))

        ' Set UpdateCommand and Parameters	
        dataCmdUpdate.CommandText = "UPDATE PATCD_SOLICITUDES_PAGO SET CD_MUNICIPIO = ?, CD_MUNICIPIO_REP = ?, CD_PROVINCIA = ?, CD_PROVINCIA_REP = ?, CD_TIPO_SOLICITUD = ?, CD_TIPO_SOLICITUD_AYUDA = ?, " & _
                                    "Descripcion = ?, Expediente = ?, FAlta = ?, FH_INICIO_ACTUACION = ?, FH_LIMITE_FIN = ?, FH_LIMITE_JUSTIFICA = ?, FH_RESOLUCION = ?, ID_SOLICITUD = ?, " & _
                                    "ID_SOLICITUD_PAGO = ?, LG_ECOLOGICO = ?, LG_ULTIMO_PAGO = ?, NU_INVERSION_ACEPTADA = ?, NU_PAGO = ?, NU_POSTAL_NOTIFICACION = ?, NU_POSTAL_SOLICITANTE = ?, " & _
                                    "NU_SUBVENCION_CONCEDIDA = ?, TX_APELLIDO1_REP = ?, TX_APELLIDO2_REP = ?, TX_CARGO_REP = ?, TX_CIFNIF_REP = ?, TX_CIFNIF_SOLICITANTE = ?, TX_DOMICILIO_NOTIFICACION = ?, " & _
                                    "TX_DOMICILIO_SOCIAL = ?, TX_EMAIL_NOTIFICACION = ?, TX_EMAIL_SOLICITANTE = ?, TX_FAX_NOTIFICACION = ?, TX_FAX_SOLICITANTE = ?, TX_LOCALIDAD = ?, " & _
                                    "TX_LOCALIDAD_REP = ?, TX_NOMBRE_REP = ?, TX_NOMBRE_SOLICITANTE = ?, TX_TELEFONO_NOTIFICACION = ?, TX_TELEFONO_SOLICITANTE = ?, IE_JUSTIFICADA = ?, " & _
                                     " TX_TVIA = ?, TX_NVIAC = ?, TX_NUMER = ?, TX_BLOQ = ?, TX_ESCA = ?, " & _
                                     " TX_PLAN = ?, TX_PUER = ?,TX_MOVIL = ?,TX_TVIA_NOT = ?, " & _
                                     " TX_NVIAC_NOT = ?, TX_NUMER_NOT = ?, TX_BLOQ_NOT = ?,TX_ESCA_NOT = ?, TX_PLAN_NOT = ?," & _
                                    " TX_PUER_NOT = ?, TX_MOVIL_NOT = ?, TX_KMT = ?, TX_CNUMER = ?, TX_KMT_NOT = ?, TX_CNUMER_NOT = ?  " & _
                                    " WHERE (ID_SOLICITUD_PAGO = ?) AND (CD_MUNICIPIO = ? OR ? IS NULL AND CD_MUNICIPIO IS NULL) AND " & _
                                    "(CD_MUNICIPIO_REP = ? OR ? IS NULL AND CD_MUNICIPIO_REP IS NULL) AND (CD_PROVINCIA = ? OR ? IS NULL AND CD_PROVINCIA IS NULL) AND " & _
                                    "(CD_PROVINCIA_REP = ? OR ? IS NULL AND CD_PROVINCIA_REP IS NULL) AND (CD_TIPO_SOLICITUD = ? OR ? IS NULL AND CD_TIPO_SOLICITUD IS NULL) AND " & _
                                    "(CD_TIPO_SOLICITUD_AYUDA = ? OR ? IS NULL AND CD_TIPO_SOLICITUD_AYUDA IS NULL) AND (Descripcion = ? OR ? IS NULL AND Descripcion IS NULL) AND " & _
                                    "(Expediente = ? OR ? IS NULL AND Expediente IS NULL) AND (FAlta = ? OR ? IS NULL AND FAlta IS NULL) AND (FH_INICIO_ACTUACION = ? OR ? IS NULL AND " & _
                                    "FH_INICIO_ACTUACION IS NULL) AND (FH_LIMITE_FIN = ? OR ? IS NULL AND FH_LIMITE_FIN IS NULL) AND (FH_LIMITE_JUSTIFICA = ? OR ? IS NULL AND " & _
                                    "FH_LIMITE_JUSTIFICA IS NULL) AND (FH_RESOLUCION = ? OR ? IS NULL AND FH_RESOLUCION IS NULL) AND (ID_SOLICITUD = ? OR ? IS NULL AND ID_SOLICITUD IS NULL) AND " & _
                                    "(LG_ECOLOGICO = ? OR ? IS NULL AND LG_ECOLOGICO IS NULL) AND (LG_ULTIMO_PAGO = ? OR ? IS NULL AND LG_ULTIMO_PAGO IS NULL) AND " & _
                                    "(NU_INVERSION_ACEPTADA = ? OR ? IS NULL AND NU_INVERSION_ACEPTADA IS NULL) AND (NU_PAGO = ? OR ? IS NULL AND NU_PAGO IS NULL) AND " & _
                                    "(NU_POSTAL_NOTIFICACION = ? OR ? IS NULL AND NU_POSTAL_NOTIFICACION IS NULL) AND (NU_POSTAL_SOLICITANTE = ? OR ? IS NULL AND NU_POSTAL_SOLICITANTE IS NULL) AND " & _
                                    "(NU_SUBVENCION_CONCEDIDA = ? OR ? IS NULL AND  NU_SUBVENCION_CONCEDIDA IS NULL)  " & _
                                    " AND (TX_APELLIDO1_REP = ? OR ? IS NULL AND TX_APELLIDO1_REP IS NULL) AND (TX_APELLIDO2_REP = ? OR ? IS NULL AND TX_APELLIDO2_REP IS NULL) AND " & _
                                    "(TX_CARGO_REP = ? OR ? IS NULL AND TX_CARGO_REP IS NULL) AND (TX_CIFNIF_REP = ? OR ? IS NULL AND TX_CIFNIF_REP IS NULL) AND (TX_CIFNIF_SOLICITANTE = ? OR " & _
                                    "? IS NULL AND TX_CIFNIF_SOLICITANTE IS NULL) AND (TX_DOMICILIO_NOTIFICACION = ? OR ? IS NULL AND TX_DOMICILIO_NOTIFICACION IS NULL) AND " & _
                                    "(TX_DOMICILIO_SOCIAL = ? OR ? IS NULL AND TX_DOMICILIO_SOCIAL IS NULL) AND (TX_EMAIL_NOTIFICACION = ? OR ? IS NULL AND TX_EMAIL_NOTIFICACION IS NULL) AND " & _
                                    "(TX_EMAIL_SOLICITANTE = ? OR ? IS NULL AND TX_EMAIL_SOLICITANTE IS NULL) AND (TX_FAX_NOTIFICACION = ? OR ? IS NULL AND TX_FAX_NOTIFICACION IS NULL) AND " & _
                                    "(TX_FAX_SOLICITANTE = ? OR ? IS NULL AND TX_FAX_SOLICITANTE IS NULL) AND (TX_LOCALIDAD = ? OR ? IS NULL AND TX_LOCALIDAD IS NULL) AND (TX_LOCALIDAD_REP = ? OR ? IS NULL AND " & _
                                    "TX_LOCALIDAD_REP IS NULL) AND (TX_NOMBRE_REP = ? OR ? IS NULL AND TX_NOMBRE_REP IS NULL) AND (TX_NOMBRE_SOLICITANTE = ? OR ? IS NULL AND TX_NOMBRE_SOLICITANTE IS NULL) AND " & _
                                    "(TX_TELEFONO_NOTIFICACION = ? OR ? IS NULL AND TX_TELEFONO_NOTIFICACION IS NULL) AND (TX_TELEFONO_SOLICITANTE = ? OR ? IS NULL AND TX_TELEFONO_SOLICITANTE IS NULL)  " & _
                                    "AND (IE_JUSTIFICADA = ? OR ? IS NULL AND IE_JUSTIFICADA IS NULL) "

        ' The UPDATE text holds two runs of markers. First come the 60 SET values, taken from the
        ' row's Current version. Then comes the WHERE clause, filled from the row's Original
        ' version, which is the value as loaded or last accepted. The Parameters collection must
        ' list all SET parameters first and then the WHERE parameters, each run in the order its
        ' markers appear in the text.
        dataCmdUpdate.Connection = conn
        ' SET parameters: same order and types as the insert parameters, and the same 60 columns.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("CD_MUNICIPIO", OleDb.OleDbType.SmallInt, 0, "CD_MUNICIPIO"))
        ' Update parameters built with this short constructor read the row's Current version. Each
        ' SET value is therefore what the row holds now, edits included.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("CD_MUNICIPIO_REP", OleDb.OleDbType.Integer, 0, "CD_MUNICIPIO_REP"))
        ' CD_PROVINCIA keeps the SmallInt type used by the insert. If this type changed but its
        ' Original pair below did not, the write and the check would convert the same column
        ' differently.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("CD_PROVINCIA", OleDb.OleDbType.SmallInt, 0, "CD_PROVINCIA"))
        ' The SET run uses the same positions 1 to 60 as the insert column list, so position
        ' numbers from the insert apply here unchanged.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("CD_PROVINCIA_REP", OleDb.OleDbType.Integer, 0, "CD_PROVINCIA_REP"))
        ' CD_TIPO_SOLICITUD is written from the Current version here and compared from the
        ' Original version further down. Changing the type in the row therefore writes the new
        ' type and checks the old one.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("CD_TIPO_SOLICITUD", OleDb.OleDbType.Integer, 0, "CD_TIPO_SOLICITUD"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("CD_TIPO_SOLICITUD_AYUDA", OleDb.OleDbType.Integer, 0, "CD_TIPO_SOLICITUD_AYUDA"))
        ' Editing Descripcion changes only the Current version. Its WHERE pair keeps using the
        ' loaded text, so the edit itself does not stop the row from being found.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Descripcion", OleDb.OleDbType.VarWChar, 150, "Descripcion"))
        ' Expediente is written with the same 50-character size as the insert. The export cuts
        ' characters 6 to 16 from this stored text.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Expediente", OleDb.OleDbType.VarWChar, 50, "Expediente"))
        ' FAlta is written from the Current version here, while its Original copy is compared in
        ' the WHERE clause. A changed date is checked against the old one and then written.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("FAlta", OleDb.OleDbType.DBDate, 0, "FAlta"))
        ' The start and deadline dates keep the DBDate type of the insert, in positions 10 to 13.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("FH_INICIO_ACTUACION", OleDb.OleDbType.DBDate, 0, "FH_INICIO_ACTUACION"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("FH_LIMITE_FIN", OleDb.OleDbType.DBDate, 0, "FH_LIMITE_FIN"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("FH_LIMITE_JUSTIFICA", OleDb.OleDbType.DBDate, 0, "FH_LIMITE_JUSTIFICA"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("FH_RESOLUCION", OleDb.OleDbType.DBDate, 0, "FH_RESOLUCION"))
        ' ID_SOLICITUD is both written here and checked further down. Moving a payment request to
        ' another request changes the Current version only, so the check still uses the old link.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("ID_SOLICITUD", OleDb.OleDbType.Integer, 0, "ID_SOLICITUD"))
        ' ID_SOLICITUD_PAGO is in the SET list, so a changed key in the DataRow is written. The
        ' row is still located by its Original key in the WHERE clause.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("ID_SOLICITUD_PAGO", OleDb.OleDbType.Integer, 0, "ID_SOLICITUD_PAGO"))
        ' LG_ECOLOGICO is written as SmallInt here and compared as SmallInt in its WHERE pair, so
        ' both sides apply the same conversion to the row's flag.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("LG_ECOLOGICO", OleDb.OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        ' LG_ULTIMO_PAGO is written here, and the export reads the stored flag back the next time
        ' it runs.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("LG_ULTIMO_PAGO", OleDb.OleDbType.SmallInt, 0, "LG_ULTIMO_PAGO"))
        ' NU_INVERSION_ACEPTADA is written as the string the row holds now. No numeric formatting
        ' is applied on the way.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("NU_INVERSION_ACEPTADA", OleDb.OleDbType.VarWChar, 50, "NU_INVERSION_ACEPTADA"))
        ' NU_PAGO is the 19th SET value and the payment number the export uses as Tramo.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("NU_PAGO", OleDb.OleDbType.Integer, 0, "NU_PAGO"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("NU_POSTAL_NOTIFICACION", OleDb.OleDbType.Integer, 0, "NU_POSTAL_NOTIFICACION"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("NU_POSTAL_SOLICITANTE", OleDb.OleDbType.Integer, 0, "NU_POSTAL_SOLICITANTE"))
        ' NU_SUBVENCION_CONCEDIDA is the last of the amounts held as text, at position 22 of the
        ' SET list.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("NU_SUBVENCION_CONCEDIDA", OleDb.OleDbType.VarWChar, 50, "NU_SUBVENCION_CONCEDIDA"))
        ' From here to IE_JUSTIFICADA, the SET order matches positions 23 to 40 of the insert
        ' column list.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_APELLIDO1_REP", OleDb.OleDbType.VarWChar, 100, "TX_APELLIDO1_REP"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_APELLIDO2_REP", OleDb.OleDbType.VarWChar, 100, "TX_APELLIDO2_REP"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_CARGO_REP", OleDb.OleDbType.VarWChar, 100, "TX_CARGO_REP"))
        ' TX_CIFNIF_REP keeps its 10-character size. The export reads whatever this SET writes as
        ' the beneficiary's identifier.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_CIFNIF_REP", OleDb.OleDbType.VarWChar, 10, "TX_CIFNIF_REP"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_CIFNIF_SOLICITANTE", OleDb.OleDbType.VarWChar, 10, "TX_CIFNIF_SOLICITANTE"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_DOMICILIO_NOTIFICACION", OleDb.OleDbType.VarWChar, 100, "TX_DOMICILIO_NOTIFICACION"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_DOMICILIO_SOCIAL", OleDb.OleDbType.VarWChar, 150, "TX_DOMICILIO_SOCIAL"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_EMAIL_NOTIFICACION", OleDb.OleDbType.VarWChar, 100, "TX_EMAIL_NOTIFICACION"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_EMAIL_SOLICITANTE", OleDb.OleDbType.VarWChar, 100, "TX_EMAIL_SOLICITANTE"))
        ' Fax and telephone sizes match the insert, so a row inserted under these limits can later
        ' be updated under the same limits.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_FAX_NOTIFICACION", OleDb.OleDbType.VarWChar, 12, "TX_FAX_NOTIFICACION"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_FAX_SOLICITANTE", OleDb.OleDbType.VarWChar, 12, "TX_FAX_SOLICITANTE"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_LOCALIDAD", OleDb.OleDbType.VarWChar, 150, "TX_LOCALIDAD"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_LOCALIDAD_REP", OleDb.OleDbType.VarWChar, 150, "TX_LOCALIDAD_REP"))
        ' TX_NOMBRE_REP is written here from the Current version. The export's record 20 name
        ' starts with the stored value.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_NOMBRE_REP", OleDb.OleDbType.VarWChar, 100, "TX_NOMBRE_REP"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_NOMBRE_SOLICITANTE", OleDb.OleDbType.VarWChar, 150, "TX_NOMBRE_SOLICITANTE"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_TELEFONO_NOTIFICACION", OleDb.OleDbType.VarWChar, 12, "TX_TELEFONO_NOTIFICACION"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_TELEFONO_SOLICITANTE", OleDb.OleDbType.VarWChar, 12, "TX_TELEFONO_SOLICITANTE"))
        ' IE_JUSTIFICADA is the 40th SET value and the last SET column that also has a clause in
        ' the WHERE text.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("IE_JUSTIFICADA", OleDb.OleDbType.VarWChar, 50, "IE_JUSTIFICADA"))

        ' TX_TVIA starts the address-part run of the SET list, positions 41 to 60. The WHERE text
        ' has no clauses for these columns, so their stored values play no part in whether the row
        ' is found.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_TVIA", OleDb.OleDbType.VarWChar, 2, "TX_TVIA"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_NVIAC", OleDb.OleDbType.VarWChar, 200, "TX_NVIAC"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_NUMER", OleDb.OleDbType.VarWChar, 3, "TX_NUMER"))
        ' TX_BLOQ, TX_ESCA, TX_PLAN and TX_PUER keep the 3-character sizes of the insert.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_BLOQ", OleDb.OleDbType.VarWChar, 3, "TX_BLOQ"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_ESCA", OleDb.OleDbType.VarWChar, 3, "TX_ESCA"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_PLAN", OleDb.OleDbType.VarWChar, 3, "TX_PLAN"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_PUER", OleDb.OleDbType.VarWChar, 3, "TX_PUER"))
        ' TX_MOVIL is written at 50 characters, the same size as in the insert.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_MOVIL", OleDb.OleDbType.VarWChar, 50, "TX_MOVIL"))
        ' TX_TVIA_NOT begins the notification mirror of the street fields, in the same order as
        ' the plain group above it.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_TVIA_NOT", OleDb.OleDbType.VarWChar, 2, "TX_TVIA_NOT"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_NVIAC_NOT", OleDb.OleDbType.VarWChar, 200, "TX_NVIAC_NOT"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_NUMER_NOT", OleDb.OleDbType.VarWChar, 3, "TX_NUMER_NOT"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_BLOQ_NOT", OleDb.OleDbType.VarWChar, 3, "TX_BLOQ_NOT"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_ESCA_NOT", OleDb.OleDbType.VarWChar, 3, "TX_ESCA_NOT"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_PLAN_NOT", OleDb.OleDbType.VarWChar, 3, "TX_PLAN_NOT"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_PUER_NOT", OleDb.OleDbType.VarWChar, 3, "TX_PUER_NOT"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_MOVIL_NOT", OleDb.OleDbType.VarWChar, 50, "TX_MOVIL_NOT"))
        ' TX_KMT, TX_CNUMER, TX_KMT_NOT and TX_CNUMER_NOT keep the alternating order of the SET
        ' text.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_KMT", OleDb.OleDbType.VarWChar, 100, "TX_KMT"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_CNUMER", OleDb.OleDbType.VarWChar, 1, "TX_CNUMER"))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_KMT_NOT", OleDb.OleDbType.VarWChar, 100, "TX_KMT_NOT"))
        ' TX_CNUMER_NOT is the 60th and last SET value. The next parameter added fills the first
        ' WHERE marker.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("TX_CNUMER_NOT", OleDb.OleDbType.VarWChar, 1, "TX_CNUMER_NOT"))
        ' The first WHERE marker is the Original key with a plain equality and no NULL branch. A
        ' row whose original key is null therefore never matches, and that update affects nothing.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_ID_SOLICITUD_PAGO", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD_PAGO", System.Data.DataRowVersion.Original, Nothing))
        ' From here each checked column takes two parameters bound to the same Original value,
        ' because each clause "(COL = ? OR ? IS NULL AND COL IS NULL)" uses two markers. AND binds
        ' tighter than OR, so the second half reads "? IS NULL AND COL IS NULL". With an original
        ' CD_MUNICIPIO of 12, the clause reads "CD_MUNICIPIO = 12 OR 12 IS NULL AND ...", which
        ' matches only a stored 12. With an original null, "CD_MUNICIPIO = NULL" is never true in
        ' SQL, so the second half is what lets a stored null match. The "1" suffix only keeps
        ' names unique; OleDb binds by position regardless.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_MUNICIPIO", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO", System.Data.DataRowVersion.Original, Nothing))
        ' This second CD_MUNICIPIO parameter fills the "? IS NULL" marker. Leaving it out would
        ' shift every later WHERE value one marker to the left. Value is left as Nothing because
        ' the adapter reads it from the row's source column when Update runs.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_MUNICIPIO1", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO", System.Data.DataRowVersion.Original, Nothing))
        ' Same pair pattern for the representative's municipality, typed Integer to match its SET
        ' parameter.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_MUNICIPIO_REP", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_REP", System.Data.DataRowVersion.Original, Nothing))
        ' With an original CD_MUNICIPIO_REP of 7, this pair makes the clause true only for a
        ' stored 7. With an original null, it is true only for a stored null.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_MUNICIPIO_REP1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_REP", System.Data.DataRowVersion.Original, Nothing))
        ' Original_CD_PROVINCIA uses SmallInt like its SET parameter and the insert, so the check
        ' and the write use the same type.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_PROVINCIA", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_PROVINCIA1", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA", System.Data.DataRowVersion.Original, Nothing))
        ' For CD_PROVINCIA_REP, an original value of 0 is not null. The clause then needs a stored
        ' 0, and a stored null does not match it.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_PROVINCIA_REP", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_PROVINCIA_REP1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_REP", System.Data.DataRowVersion.Original, Nothing))
        ' The CD_TIPO_SOLICITUD pair compares the request type as loaded. If another user has
        ' changed it since the fill, this update affects no row.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_TIPO_SOLICITUD", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_TIPO_SOLICITUD1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        ' The CD_TIPO_SOLICITUD_AYUDA pair is the sixth checked column after the key. Its type,
        ' Integer, matches its SET parameter.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_TIPO_SOLICITUD_AYUDA", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD_AYUDA", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_CD_TIPO_SOLICITUD_AYUDA1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD_AYUDA", System.Data.DataRowVersion.Original, Nothing))
        ' The Descripcion pair uses the 150-character size of its SET parameter, so the Original
        ' text is bound with the same declared size.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_Descripcion", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Descripcion", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_Descripcion1", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Descripcion", System.Data.DataRowVersion.Original, Nothing))
        ' For the Expediente pair, the stored case reference must equal the loaded one. A
        ' reference changed elsewhere stops this update from matching.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_Expediente", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Expediente", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_Expediente1", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Expediente", System.Data.DataRowVersion.Original, Nothing))
        ' Date columns are compared as DBDate. The stored value must equal the row's original date
        ' as sent for the row to be found.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_FAlta", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FAlta", System.Data.DataRowVersion.Original, Nothing))
        ' Original_FAlta1 repeats the original date for the IS NULL test. A null registration date
        ' therefore matches only a stored null.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_FAlta1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FAlta", System.Data.DataRowVersion.Original, Nothing))
        ' The start and deadline pairs follow the same rule, in the WHERE-text order
        ' FH_INICIO_ACTUACION, FH_LIMITE_FIN, FH_LIMITE_JUSTIFICA, FH_RESOLUCION.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_FH_INICIO_ACTUACION", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_INICIO_ACTUACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_FH_INICIO_ACTUACION1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_INICIO_ACTUACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_FH_LIMITE_FIN", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_LIMITE_FIN", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_FH_LIMITE_FIN1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_LIMITE_FIN", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_FH_LIMITE_JUSTIFICA", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_LIMITE_JUSTIFICA", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_FH_LIMITE_JUSTIFICA1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_LIMITE_JUSTIFICA", System.Data.DataRowVersion.Original, Nothing))
        ' The FH_RESOLUCION pair ends the date checks. ID_SOLICITUD comes next in the WHERE text.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_FH_RESOLUCION", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_RESOLUCION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_FH_RESOLUCION1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_RESOLUCION", System.Data.DataRowVersion.Original, Nothing))
        ' ID_SOLICITUD is part of the concurrency check like any data column. A request reassigned
        ' by someone else since loading makes this update miss.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_ID_SOLICITUD", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        ' This is the second ID_SOLICITUD marker. With the original link null, it lets a row whose
        ' stored link is also null be found.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_ID_SOLICITUD1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        ' The loaded LG_ECOLOGICO value must still be stored for the row to be found. A flag
        ' toggled elsewhere in the meantime makes this update affect no row.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_LG_ECOLOGICO", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_LG_ECOLOGICO1", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", System.Data.DataRowVersion.Original, Nothing))
        ' The LG_ULTIMO_PAGO pair is checked the same way as LG_ECOLOGICO just above it.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_LG_ULTIMO_PAGO", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ULTIMO_PAGO", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_LG_ULTIMO_PAGO1", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ULTIMO_PAGO", System.Data.DataRowVersion.Original, Nothing))
        ' Amounts held as text are compared as text, so a stored "1000.00" and an original "1000"
        ' do not count as equal.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_NU_INVERSION_ACEPTADA", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_INVERSION_ACEPTADA", System.Data.DataRowVersion.Original, Nothing))
        ' This second NU_INVERSION_ACEPTADA marker carries the same Original string for the null
        ' test.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_NU_INVERSION_ACEPTADA1", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_INVERSION_ACEPTADA", System.Data.DataRowVersion.Original, Nothing))
        ' For the NU_PAGO pair, a payment number changed elsewhere since the fill stops the row
        ' from being found.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_NU_PAGO", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PAGO", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_NU_PAGO1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PAGO", System.Data.DataRowVersion.Original, Nothing))
        ' The postal code pairs compare integers, so 4001 and 04001 are the same value here,
        ' unlike the amounts held as text.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_NU_POSTAL_NOTIFICACION", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_NU_POSTAL_NOTIFICACION1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_NU_POSTAL_SOLICITANTE", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_NU_POSTAL_SOLICITANTE1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        ' The NU_SUBVENCION_CONCEDIDA pair ends the code, date, flag and amount part of the WHERE
        ' text. The text columns for the representative and contact data follow.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_NU_SUBVENCION_CONCEDIDA", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_SUBVENCION_CONCEDIDA", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_NU_SUBVENCION_CONCEDIDA1", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_SUBVENCION_CONCEDIDA", System.Data.DataRowVersion.Original, Nothing))

        ' The representative and contact text columns follow the same pair pattern. Their order
        ' here has to match the order of their clauses in the WHERE text, from TX_APELLIDO1_REP to
        ' TX_TELEFONO_SOLICITANTE.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_APELLIDO1_REP", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO1_REP", System.Data.DataRowVersion.Original, Nothing))
        ' Original_TX_APELLIDO1_REP1 fills the IS NULL marker. An original null surname matches
        ' only a stored null, never an empty string.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_APELLIDO1_REP1", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO1_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_APELLIDO2_REP", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO2_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_APELLIDO2_REP1", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO2_REP", System.Data.DataRowVersion.Original, Nothing))
        ' For the TX_CARGO_REP pair, an original empty string matches only a stored empty string,
        ' because '' IS NULL is false.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_CARGO_REP", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CARGO_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_CARGO_REP1", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CARGO_REP", System.Data.DataRowVersion.Original, Nothing))
        ' The TX_CIFNIF_REP pair is bound with its 10-character size, like its SET parameter.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_CIFNIF_REP", OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_CIFNIF_REP1", OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_REP", System.Data.DataRowVersion.Original, Nothing))
        ' The applicant's identifier is checked separately from the representative's, so a change
        ' to either one makes the update miss.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_CIFNIF_SOLICITANTE", OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_CIFNIF_SOLICITANTE1", OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        ' The address pairs use the same sizes as their SET parameters: 100 for the notification
        ' address and 150 for the registered address.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_DOMICILIO_NOTIFICACION", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_DOMICILIO_NOTIFICACION1", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_DOMICILIO_SOCIAL", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_SOCIAL", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_DOMICILIO_SOCIAL1", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_SOCIAL", System.Data.DataRowVersion.Original, Nothing))
        ' The e-mail pairs are both 100 characters, in the order notification first and applicant
        ' second, as in the WHERE text.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_EMAIL_NOTIFICACION", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_EMAIL_NOTIFICACION1", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_EMAIL_SOLICITANTE", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_EMAIL_SOLICITANTE1", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        ' The fax pairs are 12 characters each.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_FAX_NOTIFICACION", OleDb.OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_FAX_NOTIFICACION1", OleDb.OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_FAX_SOLICITANTE", OleDb.OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_FAX_SOLICITANTE1", OleDb.OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        ' The TX_LOCALIDAD and TX_LOCALIDAD_REP pairs are 150 characters each.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_LOCALIDAD", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_LOCALIDAD1", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_LOCALIDAD_REP", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_LOCALIDAD_REP1", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_REP", System.Data.DataRowVersion.Original, Nothing))
        ' In the name pairs, the representative's is 100 characters and the applicant's is 150.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_NOMBRE_REP", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_NOMBRE_REP1", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_NOMBRE_SOLICITANTE", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_NOMBRE_SOLICITANTE1", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        ' The telephone pairs close the representative and contact run, in the same order as the
        ' WHERE text.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_TELEFONO_NOTIFICACION", OleDb.OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_TELEFONO_NOTIFICACION1", OleDb.OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        ' TX_TELEFONO_SOLICITANTE is the column just before IE_JUSTIFICADA in the UPDATE's WHERE
        ' text.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_TELEFONO_SOLICITANTE", OleDb.OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_TELEFONO_SOLICITANTE1", OleDb.OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))

        ' IE_JUSTIFICADA is the last clause of the UPDATE's WHERE text, so its pair sits after the
        ' telephone columns here.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_IE_JUSTIFICADA", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "IE_JUSTIFICADA", System.Data.DataRowVersion.Original, Nothing))
        ' This second IE_JUSTIFICADA parameter carries the same Original status text for the IS
        ' NULL test.
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_IE_JUSTIFICADA1", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "IE_JUSTIFICADA", System.Data.DataRowVersion.Original, Nothing))

        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_TVIA", OleDb.OleDbType.VarWChar, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TVIA", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_NVIAC", OleDb.OleDbType.VarWChar, 200, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NVIAC", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_NUMER", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NUMER", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_BLOQ", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_BLOQ", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_ESCA", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ESCA", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_PLAN", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PLAN", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_PUER", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PUER", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_MOVIL", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_MOVIL", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_TVIA_NOT", OleDb.OleDbType.VarWChar, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TVIA_NOT", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_NVIAC_NOT", OleDb.OleDbType.VarWChar, 200, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TITULO_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_NUMER_NOT", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NUMER_NOT", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_BLOQ_NOT", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_BLOQ_NOT", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_ESCA_NOT", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ESCA_NOT", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_PLAN_NOT", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PLAN_NOT", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_PUER_NOT", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PUER_NOT", System.Data.DataRowVersion.Original, Nothing))
        dataCmdUpdate.Parameters.Add(New OleDb.OleDbParameter("Original_TX_MOVIL_NOT", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_MOVIL_NOT", System.Data.DataRowVersion.Original, Nothing))

        ' Set DeleteCommand
        ' provide delete command text
        dataCmdDelete.CommandText = "DELETE FROM PATCD_SOLICITUDES_PAGO " & _
                                    "WHERE (ID_SOLICITUD_PAGO = ?) AND (CD_MUNICIPIO = ? OR ? IS NULL AND CD_MUNICIPIO IS NULL) AND " & _
                                    "(CD_MUNICIPIO_REP = ? OR ? IS NULL AND CD_MUNICIPIO_REP IS NULL) AND (CD_PROVINCIA = ? OR ? IS NULL AND CD_PROVINCIA IS NULL) AND " & _
                                    "(CD_PROVINCIA_REP = ? OR ? IS NULL AND CD_PROVINCIA_REP IS NULL) AND (CD_TIPO_SOLICITUD = ? OR ? IS NULL AND CD_TIPO_SOLICITUD IS NULL) AND " & _
                                    "(CD_TIPO_SOLICITUD_AYUDA = ? OR ? IS NULL AND CD_TIPO_SOLICITUD_AYUDA IS NULL) AND (Descripcion = ? OR ? IS NULL AND Descripcion IS NULL) AND " & _
                                    "(Expediente = ? OR ? IS NULL AND Expediente IS NULL) AND (FAlta = ? OR ? IS NULL AND FAlta IS NULL) AND (FH_INICIO_ACTUACION = ? OR ? IS NULL AND " & _
                                    "FH_INICIO_ACTUACION IS NULL) AND (FH_LIMITE_FIN = ? OR ? IS NULL AND FH_LIMITE_FIN IS NULL) AND (FH_LIMITE_JUSTIFICA = ? OR ? IS NULL AND " & _
                                    "FH_LIMITE_JUSTIFICA IS NULL) AND (FH_RESOLUCION = ? OR ? IS NULL AND FH_RESOLUCION IS NULL) AND (ID_SOLICITUD = ? OR ? IS NULL AND " & _
                                    "ID_SOLICITUD IS NULL) AND (LG_ECOLOGICO = ? OR ? IS NULL AND LG_ECOLOGICO IS NULL) AND (LG_ULTIMO_PAGO = ? OR ? IS NULL AND LG_ULTIMO_PAGO IS NULL) AND " & _
                                    "(NU_INVERSION_ACEPTADA = ? OR ? IS NULL AND NU_INVERSION_ACEPTADA IS NULL) AND (NU_PAGO = ? OR ? IS NULL AND NU_PAGO IS NULL) AND " & _
                                    "(NU_POSTAL_NOTIFICACION = ? OR ? IS NULL AND NU_POSTAL_NOTIFICACION IS NULL) AND (NU_POSTAL_SOLICITANTE = ? OR ? IS NULL AND " & _
                                    "NU_POSTAL_SOLICITANTE IS NULL) AND (NU_SUBVENCION_CONCEDIDA = ? OR ? IS NULL AND NU_SUBVENCION_CONCEDIDA IS NULL) AND (IE_JUSTIFICADA = ? OR ? IS NULL AND IE_JUSTIFICADA IS NULL) " & _
                                     "AND " & _
                                    "(TX_APELLIDO1_REP = ? OR ? IS NULL AND TX_APELLIDO1_REP IS NULL) AND (TX_APELLIDO2_REP = ? OR ? IS NULL AND TX_APELLIDO2_REP IS NULL) AND " & _
                                    "(TX_CARGO_REP = ? OR ? IS NULL AND TX_CARGO_REP IS NULL) AND (TX_CIFNIF_REP = ? OR ? IS NULL AND TX_CIFNIF_REP IS NULL) AND " & _
                                    "(TX_CIFNIF_SOLICITANTE = ? OR ? IS NULL AND TX_CIFNIF_SOLICITANTE IS NULL) AND (TX_DOMICILIO_NOTIFICACION = ? OR ? IS NULL AND " & _
                                    "TX_DOMICILIO_NOTIFICACION IS NULL) AND (TX_DOMICILIO_SOCIAL = ? OR ? IS NULL AND TX_DOMICILIO_SOCIAL IS NULL) AND (TX_EMAIL_NOTIFICACION = ? OR " & _
                                    "? IS NULL AND TX_EMAIL_NOTIFICACION IS NULL) AND (TX_EMAIL_SOLICITANTE = ? OR ? IS NULL AND TX_EMAIL_SOLICITANTE IS NULL) AND " & _
                                    "(TX_FAX_NOTIFICACION = ? OR ? IS NULL AND TX_FAX_NOTIFICACION IS NULL) AND (TX_FAX_SOLICITANTE = ? OR ? IS NULL AND TX_FAX_SOLICITANTE IS NULL) AND " & _
                                    "(TX_LOCALIDAD = ? OR ? IS NULL AND TX_LOCALIDAD IS NULL) AND (TX_LOCALIDAD_REP = ? OR ? IS NULL AND TX_LOCALIDAD_REP IS NULL) AND " & _
                                    "(TX_NOMBRE_REP = ? OR ? IS NULL AND TX_NOMBRE_REP IS NULL) AND (TX_NOMBRE_SOLICITANTE = ? OR ? IS NULL AND TX_NOMBRE_SOLICITANTE IS NULL) AND " & _
                                    "(TX_TELEFONO_NOTIFICACION = ? OR ? IS NULL AND TX_TELEFONO_NOTIFICACION IS NULL) AND (TX_TELEFONO_SOLICITANTE = ? OR ? IS NULL AND TX_TELEFONO_SOLICITANTE IS NULL)"

        ' The delete carries no new values, so every parameter reads the Original version. The
        ' first is the key with no NULL branch, then one pair per checked column.
        dataCmdDelete.Connection = conn
        ' If the stored row no longer matches the original values, no row is deleted.
        ' Adapter.Update treats zero affected rows as a concurrency violation and raises
        ' DBConcurrencyException unless ContinueUpdateOnError is set. The same holds for the
        ' update command.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_ID_SOLICITUD_PAGO", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD_PAGO", System.Data.DataRowVersion.Original, Nothing))
        ' Same two-marker pattern as the update: the same Original value twice per column, once
        ' for the equality and once for the IS NULL test.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_MUNICIPIO", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO", System.Data.DataRowVersion.Original, Nothing))
        ' This is the second CD_MUNICIPIO marker of the DELETE, filling the IS NULL test just as
        ' in the update.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_MUNICIPIO1", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO", System.Data.DataRowVersion.Original, Nothing))
        ' The CD_MUNICIPIO_REP pair keeps the Integer type of the insert and update, so all three
        ' commands treat this column the same way.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_MUNICIPIO_REP", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_MUNICIPIO_REP1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MUNICIPIO_REP", System.Data.DataRowVersion.Original, Nothing))
        ' The CD_PROVINCIA pair is SmallInt and sits in the same position as in the update's WHERE
        ' text.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_PROVINCIA", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_PROVINCIA1", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_PROVINCIA_REP", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_PROVINCIA_REP1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PROVINCIA_REP", System.Data.DataRowVersion.Original, Nothing))
        ' The request type pairs check that the row being removed still has the types it had when
        ' loaded.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_TIPO_SOLICITUD", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_TIPO_SOLICITUD1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_TIPO_SOLICITUD_AYUDA", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD_AYUDA", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_CD_TIPO_SOLICITUD_AYUDA1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD_AYUDA", System.Data.DataRowVersion.Original, Nothing))
        ' For the Descripcion pair, the deleted row's text as loaded must still be stored for the
        ' delete to remove anything.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_Descripcion", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Descripcion", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_Descripcion1", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Descripcion", System.Data.DataRowVersion.Original, Nothing))
        ' For the Expediente pair, a case reference changed elsewhere since the fill means this
        ' delete removes no row.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_Expediente", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Expediente", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_Expediente1", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Expediente", System.Data.DataRowVersion.Original, Nothing))
        ' The DELETE checks the five dates in the same order as the update: FAlta,
        ' FH_INICIO_ACTUACION, FH_LIMITE_FIN, FH_LIMITE_JUSTIFICA, FH_RESOLUCION.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_FAlta", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FAlta", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_FAlta1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FAlta", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_FH_INICIO_ACTUACION", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_INICIO_ACTUACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_FH_INICIO_ACTUACION1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_INICIO_ACTUACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_FH_LIMITE_FIN", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_LIMITE_FIN", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_FH_LIMITE_FIN1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_LIMITE_FIN", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_FH_LIMITE_JUSTIFICA", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_LIMITE_JUSTIFICA", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_FH_LIMITE_JUSTIFICA1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_LIMITE_JUSTIFICA", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_FH_RESOLUCION", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_RESOLUCION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_FH_RESOLUCION1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_RESOLUCION", System.Data.DataRowVersion.Original, Nothing))
        ' For the ID_SOLICITUD pair, a payment request relinked to another request since loading
        ' is not deleted.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_ID_SOLICITUD", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_ID_SOLICITUD1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        ' The LG_ECOLOGICO pair for the delete compares the flag as loaded, typed SmallInt as in
        ' the insert.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_LG_ECOLOGICO", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_LG_ECOLOGICO1", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", System.Data.DataRowVersion.Original, Nothing))
        ' For the LG_ULTIMO_PAGO pair, an original null means the delete needs a stored null.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_LG_ULTIMO_PAGO", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ULTIMO_PAGO", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_LG_ULTIMO_PAGO1", OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ULTIMO_PAGO", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_NU_INVERSION_ACEPTADA", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_INVERSION_ACEPTADA", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_NU_INVERSION_ACEPTADA1", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_INVERSION_ACEPTADA", System.Data.DataRowVersion.Original, Nothing))
        ' For the NU_PAGO pair, the payment number must still be the one loaded for the row to be
        ' removed.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_NU_PAGO", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PAGO", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_NU_PAGO1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PAGO", System.Data.DataRowVersion.Original, Nothing))
        ' With an original NU_POSTAL_NOTIFICACION of 4001, the delete removes the row only while
        ' 4001 is still stored.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_NU_POSTAL_NOTIFICACION", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_NU_POSTAL_NOTIFICACION1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_NU_POSTAL_SOLICITANTE", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_NU_POSTAL_SOLICITANTE1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_POSTAL_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        ' The NU_SUBVENCION_CONCEDIDA pair is text-typed at 50 characters, like its insert
        ' parameter.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_NU_SUBVENCION_CONCEDIDA", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_SUBVENCION_CONCEDIDA", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_NU_SUBVENCION_CONCEDIDA1", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_SUBVENCION_CONCEDIDA", System.Data.DataRowVersion.Original, Nothing))
        ' In the DELETE text, IE_JUSTIFICADA comes straight after NU_SUBVENCION_CONCEDIDA, not at
        ' the end as in the UPDATE. Its pair therefore sits here. Copying the update's parameter
        ' order would shift every value after this point onto the wrong column.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_IE_JUSTIFICADA", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "IE_JUSTIFICADA", System.Data.DataRowVersion.Original, Nothing))
        ' This is the second IE_JUSTIFICADA marker. A null status matches only a stored null.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_IE_JUSTIFICADA1", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "IE_JUSTIFICADA", System.Data.DataRowVersion.Original, Nothing))
        ' The representative and contact pairs resume here in the DELETE's clause order, from
        ' TX_APELLIDO1_REP to TX_TELEFONO_SOLICITANTE.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_APELLIDO1_REP", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO1_REP", System.Data.DataRowVersion.Original, Nothing))
        ' This is the second TX_APELLIDO1_REP marker of the DELETE.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_APELLIDO1_REP1", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO1_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_APELLIDO2_REP", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO2_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_APELLIDO2_REP1", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_APELLIDO2_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_CARGO_REP", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CARGO_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_CARGO_REP1", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CARGO_REP", System.Data.DataRowVersion.Original, Nothing))
        ' The TX_CIFNIF_REP pair is 10 characters, as in the insert and update.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_CIFNIF_REP", OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_CIFNIF_REP1", OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_CIFNIF_SOLICITANTE", OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_CIFNIF_SOLICITANTE1", OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CIFNIF_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        ' The address pairs use 100 characters for the notification address and 150 for the
        ' registered address, as in the insert.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_DOMICILIO_NOTIFICACION", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_DOMICILIO_NOTIFICACION1", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_DOMICILIO_SOCIAL", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_SOCIAL", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_DOMICILIO_SOCIAL1", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DOMICILIO_SOCIAL", System.Data.DataRowVersion.Original, Nothing))
        ' The e-mail pairs are 100 characters each.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_EMAIL_NOTIFICACION", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_EMAIL_NOTIFICACION1", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_EMAIL_SOLICITANTE", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_EMAIL_SOLICITANTE1", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_EMAIL_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        ' The fax pairs are 12 characters each.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_FAX_NOTIFICACION", OleDb.OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_FAX_NOTIFICACION1", OleDb.OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_FAX_SOLICITANTE", OleDb.OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_FAX_SOLICITANTE1", OleDb.OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_FAX_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        ' The locality pairs are 150 characters each.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_LOCALIDAD", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_LOCALIDAD1", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_LOCALIDAD_REP", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_LOCALIDAD_REP1", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOCALIDAD_REP", System.Data.DataRowVersion.Original, Nothing))
        ' The name pairs are 100 characters for the representative and 150 for the applicant.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_NOMBRE_REP", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_NOMBRE_REP1", OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_REP", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_NOMBRE_SOLICITANTE", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_NOMBRE_SOLICITANTE1", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        ' The telephone pairs are 12 characters each.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_TELEFONO_NOTIFICACION", OleDb.OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_TELEFONO_NOTIFICACION1", OleDb.OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_NOTIFICACION", System.Data.DataRowVersion.Original, Nothing))
        ' This pair matches the DELETE clause for the applicant's telephone.
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_TELEFONO_SOLICITANTE", OleDb.OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_TELEFONO_SOLICITANTE1", OleDb.OleDbType.VarWChar, 12, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TELEFONO_SOLICITANTE", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_TVIA", OleDb.OleDbType.VarWChar, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TVIA", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_NVIAC", OleDb.OleDbType.VarWChar, 200, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NVIAC", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_NUMER", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NUMER", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_BLOQ", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_BLOQ", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_ESCA", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ESCA", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_PLAN", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PLAN", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_PUER", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PUER", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_MOVIL", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_MOVIL", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_TVIA_NOT", OleDb.OleDbType.VarWChar, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TVIA_NOT", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_NVIAC_NOT", OleDb.OleDbType.VarWChar, 200, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TITULO_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_NUMER_NOT", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NUMER_NOT", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_BLOQ_NOT", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_BLOQ_NOT", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_ESCA_NOT", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ESCA_NOT", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_PLAN_NOT", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PLAN_NOT", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_PUER_NOT", OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PUER_NOT", System.Data.DataRowVersion.Original, Nothing))
        dataCmdDelete.Parameters.Add(New OleDb.OleDbParameter("Original_TX_MOVIL_NOT", OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_MOVIL_NOT", System.Data.DataRowVersion.Original, Nothing))

        ' Assign Data Commands to Adapter
        adapter.DeleteCommand = dataCmdDelete
        ' Adapter.Update picks the command by row state. Added rows use InsertCommand, Modified
        ' rows use UpdateCommand and Deleted rows use DeleteCommand. Unchanged rows are skipped.
        adapter.InsertCommand = dataCmdInsert
        ' The select carries the optional ID filter set above. Filling through this adapter loads
        ' only that request when an ID was given.
        adapter.SelectCommand = dataCmdSelect
        ' UpdateCommand handles Modified rows. For a row whose key changed, the WHERE clause still
        ' finds it by the loaded key, and the SET writes the new one.
        adapter.UpdateCommand = dataCmdUpdate

        ' Rows updated or deleted through this adapter need Original values, which they have after
        ' Fill or AcceptChanges. Rows built by hand and marked Modified carry whatever was last
        ' accepted, and those values decide whether the WHERE clause finds the stored row.
        Return adapter

    End Function

End Class
