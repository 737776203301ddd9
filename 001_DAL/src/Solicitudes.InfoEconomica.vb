Option Strict Off
Option Explicit On
Imports BOL
Partial Public Class Solicitudes
#Region " Funciones privadas "

    'Informacion Economica
    Private Function GetAdapterInfoEconomica(ByVal idSolicitud As Integer) As OleDb.OleDbDataAdapter
        ' Builds a new adapter for PATCD_INFO_ECONOMICA on every call. Its select is limited to
        ' one application, while insert, update and delete act on whatever rows are passed to
        ' Update. Updates and deletes check every column except the three LB_ ones against the
        ' values read at load time. All four commands share the class's conn.
        Dim OleDbAdapterInfoEconomica As New OleDb.OleDbDataAdapter
        ' The four commands start empty and are filled in further down. The adapter gets them only
        ' at the end, when each is assigned to its property. So no Fill or Update can run from
        ' this method with a half-built command, and the caller receives them fully set up. The
        ' delete command matches a row by its key and by the original values of 23 more columns,
        ' so it binds 47 values.
        Dim OleDbDeleteCommandInfoEconomica As New OleDb.OleDbCommand
        ' The insert command writes all 27 columns from the row's Current values, ID_SOLICITUD
        ' among them. Nothing in this method assigns that key. An added row must therefore already
        ' carry it when Update runs, or the insert sends whatever the row holds, DBNull included.
        Dim OleDbInsertCommandInfoEconomica As New OleDb.OleDbCommand
        ' Fill runs the select command. It is the only command that holds a fixed value, the
        ' idSolicitud given to this call. Loading another application needs another call, which
        ' builds a new adapter with that id. AsignarTransaccion is called before any CommandText,
        ' Connection or Parameters are set. The method later sets only those three properties on
        ' each command, so it leaves alone anything else that call set.
        Dim OleDbSelectCommandInfoEconomica As New OleDb.OleDbCommand
        ' Only the insert, update and delete commands are passed to AsignarTransaccion below; the
        ' select command is not passed.
        Dim OleDbUpdateCommandInfoEconomica As New OleDb.OleDbCommand

        'Se asignea el adaptador de datos a la transacción
        Me.AsignarTransaccion(OleDbInsertCommandInfoEconomica, OleDbUpdateCommandInfoEconomica, OleDbDeleteCommandInfoEconomica)

        '
        'OleDbDeleteCommandInfoEconomica
        '
        OleDbDeleteCommandInfoEconomica.CommandText = "DELETE FROM PATCD_INFO_ECONOMICA WHERE (ID_SOLICITUD = ?) AND (FH_CIERRE_EJERCICIO_3" & _
            "12 = ? OR ? IS NULL AND FH_CIERRE_EJERCICIO_312 IS NULL) AND (FH_CIERRE_EJERCICI" & _
            "O_315 = ? OR ? IS NULL AND FH_CIERRE_EJERCICIO_315 IS NULL) AND (LG_PROVISIONAL " & _
            "= ? OR ? IS NULL AND LG_PROVISIONAL IS NULL) AND (NU_AMPLIACION_CAPITAL = ? OR ?" & _
            " IS NULL AND NU_AMPLIACION_CAPITAL IS NULL) AND (NU_BENEFICIOS = ? OR ? IS NULL " & _
            "AND NU_BENEFICIOS IS NULL) AND (NU_MESES_PERIODO1 = ? OR ? IS NULL AND NU_MESES_" & _
            "PERIODO1 IS NULL) AND (NU_MESES_PERIODO2 = ? OR ? IS NULL AND NU_MESES_PERIODO2 " & _
            "IS NULL) AND (NU_MESES_PERIODO3 = ? OR ? IS NULL AND NU_MESES_PERIODO3 IS NULL) " & _
            "AND (NU_OTRAS_SUBVENCION = ? OR ? IS NULL AND NU_OTRAS_SUBVENCION IS NULL) AND (N" & _
            "U_OTROS_PROPIOS = ? OR ? IS NULL AND NU_OTROS_PROPIOS IS NULL) AND (NU_PRESTAMOS " & _
            "= ? OR ? IS NULL AND NU_PRESTAMOS IS NULL) AND (NU_SUBVENCION_CAPITAL = ? OR ? IS" & _
            " NULL AND NU_SUBVENCION_CAPITAL IS NULL) AND (TX_ACTIVIDAD_INVERSION = ? OR ? IS " & _
            "NULL AND TX_ACTIVIDAD_INVERSION IS NULL) AND (TX_ASAMBLEA_GENERAL = ? OR ? IS NUL" & _
            "L AND TX_ASAMBLEA_GENERAL IS NULL) AND (TX_CONSEJO_RECTOR = ? OR ? IS NULL AND TX" & _
            "_CONSEJO_RECTOR IS NULL) AND (TX_DIRECTOR = ? OR ? IS NULL AND TX_DIRECTOR IS NUL" & _
            "L) AND (TX_ENCARGADO_MANTENIMIENTO = ? OR ? IS NULL AND TX_ENCARGADO_MANTENIMIENT" & _
            "O IS NULL) AND (TX_ENCARGADO_PROCESO = ? OR ? IS NULL AND TX_ENCARGADO_PROCESO IS" & _
            " NULL) AND (TX_INTERVENTORES = ? OR ? IS NULL AND TX_INTERVENTORES IS NULL) AND (" & _
            "TX_JEFE_ADMINISTRACION = ? OR ? IS NULL AND TX_JEFE_ADMINISTRACION IS NULL) AND (" & _
            "TX_JEFE_SECCION = ? OR ? IS NULL AND TX_JEFE_SECCION IS NULL) AND (TX_PERSONAL_F" & _
            "ABRICACION = ? OR ? IS NULL AND TX_PERSONAL_FABRICACION IS NULL) AND (TX_TITULO_" & _
            "INVERSION = ? OR ? IS NULL AND TX_TITULO_INVERSION IS NULL)"
        ' The WHERE clause above checks the loaded value of every listed column, not just the key.
        ' If anyone changed one of them after the row was read, no row matches and the command
        ' affects zero rows. The data adapter then raises DBConcurrencyException for that row
        ' instead of deleting anything.
        OleDbDeleteCommandInfoEconomica.Connection = conn
        ' OLE DB ignores parameter names and binds strictly by position, so these 47 parameters
        ' must follow the placeholders of the DELETE text one for one. The key comes first, then
        ' two parameters for each compared column, in the same column order as the WHERE clause.
        ' Adding, dropping or moving a single Add shifts every later value into the wrong
        ' placeholder, and the provider raises no error for it. The row then either fails the
        ' check or is matched on the wrong values.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_ID_SOLICITUD", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        ' DBDate carries year, month and day only.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_CIERRE_EJERCICIO_312", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_CIERRE_EJERCICIO_312", System.Data.DataRowVersion.Original, Nothing))
        ' Each compared column gets a second parameter, named with a trailing 1, bound to the same
        ' source column and the same Original version. The first fills "COL = ?" and the second
        ' fills "? IS NULL". For example, if the original NU_PRESTAMOS is 5000, "NU_PRESTAMOS =
        ' 5000" decides and "5000 IS NULL" is false. If the original is DBNull, "NU_PRESTAMOS =
        ' NULL" is never true in SQL. Only "NULL IS NULL AND NU_PRESTAMOS IS NULL" can match then,
        ' and it matches only if the stored value is still null.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_CIERRE_EJERCICIO_3121", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_CIERRE_EJERCICIO_312", System.Data.DataRowVersion.Original, Nothing))
        ' In the delete, FH_CIERRE_EJERCICIO_312 takes positions 2 and 3 and this pair for
        ' FH_CIERRE_EJERCICIO_315 takes positions 4 and 5, because the WHERE text tests 312 first.
        ' If the two pairs were swapped, each date would be compared with the other column's
        ' original. The check would then fail whenever the two dates differ, and no error would
        ' point to the cause.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_CIERRE_EJERCICIO_315", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_CIERRE_EJERCICIO_315", System.Data.DataRowVersion.Original, Nothing))
        ' The name ends in 3151 only because a 1 is added after the column name. OLE DB never
        ' reads these names, so a typo in one changes nothing. A wrong SourceColumn or a wrong
        ' position does change the result.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_CIERRE_EJERCICIO_3151", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_CIERRE_EJERCICIO_315", System.Data.DataRowVersion.Original, Nothing))
        ' SmallInt binds a 16-bit integer, from -32768 to 32767. The same type is used for
        ' LG_PROVISIONAL and the three NU_MESES_PERIODO columns, in every command. This pair fills
        ' delete positions 6 and 7.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_LG_PROVISIONAL", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_PROVISIONAL", System.Data.DataRowVersion.Original, Nothing))
        ' Worked case for the flag: an original LG_PROVISIONAL of 1 is sent at positions 6 and 7.
        ' "LG_PROVISIONAL = 1" decides, and "1 IS NULL" is false. A stored 0 or NULL therefore
        ' makes the delete affect no row.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_LG_PROVISIONAL1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_PROVISIONAL", System.Data.DataRowVersion.Original, Nothing))
        ' The NU_ amounts are sent as Double and tested with "=". So the check needs the stored
        ' amount to equal exactly the one Fill read. The parameter sends the DataRow's Original
        ' value, which edits to the row do not change. This pair fills delete positions 8 and 9.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_AMPLIACION_CAPITAL", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AMPLIACION_CAPITAL", System.Data.DataRowVersion.Original, Nothing))
        ' Twin for NU_AMPLIACION_CAPITAL, at position 9. An original DBNull leaves the "=" test at
        ' position 8 unknown. The row can then match only through this twin, and only while the
        ' stored amount is still NULL.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_AMPLIACION_CAPITAL1", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AMPLIACION_CAPITAL", System.Data.DataRowVersion.Original, Nothing))
        ' The checked columns appear in alphabetical order in the WHERE text, after the key. The
        ' parameters follow that same order, so NU_BENEFICIOS comes after NU_AMPLIACION_CAPITAL
        ' and fills positions 10 and 11.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_BENEFICIOS", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_BENEFICIOS", System.Data.DataRowVersion.Original, Nothing))
        ' Worked case: an original NU_BENEFICIOS of 0 sends 0 here. "0 IS NULL" is false, so a
        ' stored NULL fails the check even though the loaded value was zero. Zero and NULL are
        ' kept apart throughout these comparisons.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_BENEFICIOS1", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_BENEFICIOS", System.Data.DataRowVersion.Original, Nothing))
        ' The three period counts are checked in the order 1, 2, 3 at delete positions 12 to 17,
        ' two positions each. NU_MESES_PERIODO1 takes 12 and 13.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_MESES_PERIODO1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_MESES_PERIODO1", System.Data.DataRowVersion.Original, Nothing))
        ' The name ends in 11 because the twin's 1 is added after the column's own 1. It is still
        ' the twin of NU_MESES_PERIODO1, as its SourceColumn shows, and it fills position 13.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_MESES_PERIODO11", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_MESES_PERIODO1", System.Data.DataRowVersion.Original, Nothing))
        ' Pair for NU_MESES_PERIODO2, at positions 14 and 15. If another user changes any one of
        ' the three periods, the whole row fails the check, not just that column.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_MESES_PERIODO2", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_MESES_PERIODO2", System.Data.DataRowVersion.Original, Nothing))
        ' The name reads like a period 21, but SourceColumn is NU_MESES_PERIODO2. This is the twin
        ' at position 15.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_MESES_PERIODO21", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_MESES_PERIODO2", System.Data.DataRowVersion.Original, Nothing))
        ' NU_MESES_PERIODO3 fills positions 16 and 17 and closes the SmallInt pairs. From here on,
        ' the NU_ amounts are Double again.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_MESES_PERIODO3", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_MESES_PERIODO3", System.Data.DataRowVersion.Original, Nothing))
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_MESES_PERIODO31", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_MESES_PERIODO3", System.Data.DataRowVersion.Original, Nothing))
        ' NU_OTRAS_SUBVENCION fills positions 18 and 19, and NU_OTROS_PROPIOS comes next at 20 and
        ' 21. The two names differ in a few letters only. Each pair's SourceColumn must name its
        ' own column, or one amount is compared with the other's original.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_OTRAS_SUBVENCION", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_OTRAS_SUBVENCION", System.Data.DataRowVersion.Original, Nothing))
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_OTRAS_SUBVENCION1", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_OTRAS_SUBVENCION", System.Data.DataRowVersion.Original, Nothing))
        ' Pair for NU_OTROS_PROPIOS, positions 20 and 21, bound to the Original version like every
        ' other delete parameter.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_OTROS_PROPIOS", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_OTROS_PROPIOS", System.Data.DataRowVersion.Original, Nothing))
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_OTROS_PROPIOS1", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_OTROS_PROPIOS", System.Data.DataRowVersion.Original, Nothing))
        ' NU_PRESTAMOS fills positions 22 and 23. It is the column traced in the worked example on
        ' the first twin above.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_PRESTAMOS", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRESTAMOS", System.Data.DataRowVersion.Original, Nothing))
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_PRESTAMOS1", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRESTAMOS", System.Data.DataRowVersion.Original, Nothing))
        ' NU_SUBVENCION_CAPITAL, at positions 24 and 25, is the last Double pair. The text columns
        ' start at position 26.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_SUBVENCION_CAPITAL", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_SUBVENCION_CAPITAL", System.Data.DataRowVersion.Original, Nothing))
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_SUBVENCION_CAPITAL1", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_SUBVENCION_CAPITAL", System.Data.DataRowVersion.Original, Nothing))
        ' Text parameter sizes are 150 for TX_ACTIVIDAD_INVERSION and TX_TITULO_INVERSION and 160
        ' for the other TX_ columns. The same sizes are repeated in the insert, in the update SET
        ' list and in both original copies. When a column length changes, all copies must change
        ' together.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_ACTIVIDAD_INVERSION", System.Data.OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ACTIVIDAD_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        ' Size caps each string that is sent, so a value longer than 150 characters goes out cut
        ' to 150. The twin at position 27 carries the same size as its partner at 26. Both
        ' therefore send the same value, and the "=" test and the IS NULL test see the same text.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_ACTIVIDAD_INVERSION1", System.Data.OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ACTIVIDAD_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        ' TX_ASAMBLEA_GENERAL opens the 160-character pairs, at positions 28 and 29. Text is
        ' compared with "=", so whether two strings match follows the database's own comparison
        ' rules.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_ASAMBLEA_GENERAL", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ASAMBLEA_GENERAL", System.Data.DataRowVersion.Original, Nothing))
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_ASAMBLEA_GENERAL1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ASAMBLEA_GENERAL", System.Data.DataRowVersion.Original, Nothing))
        ' VarWChar sends the text as Unicode. TX_CONSEJO_RECTOR fills positions 30 and 31.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_CONSEJO_RECTOR", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CONSEJO_RECTOR", System.Data.DataRowVersion.Original, Nothing))
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_CONSEJO_RECTOR1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CONSEJO_RECTOR", System.Data.DataRowVersion.Original, Nothing))
        ' TX_DIRECTOR fills positions 32 and 33. A change by another user to this single text
        ' makes the whole delete affect no row.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_DIRECTOR", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DIRECTOR", System.Data.DataRowVersion.Original, Nothing))
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_DIRECTOR1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DIRECTOR", System.Data.DataRowVersion.Original, Nothing))
        ' TX_ENCARGADO_MANTENIMIENTO, at positions 34 and 35, comes before TX_ENCARGADO_PROCESO,
        ' which fills 36 and 37. The two share a long prefix, so check the suffix of SourceColumn
        ' when editing either pair.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_ENCARGADO_MANTENIMIENTO", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ENCARGADO_MANTENIMIENTO", System.Data.DataRowVersion.Original, Nothing))
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_ENCARGADO_MANTENIMIENTO1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ENCARGADO_MANTENIMIENTO", System.Data.DataRowVersion.Original, Nothing))
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_ENCARGADO_PROCESO", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ENCARGADO_PROCESO", System.Data.DataRowVersion.Original, Nothing))
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_ENCARGADO_PROCESO1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ENCARGADO_PROCESO", System.Data.DataRowVersion.Original, Nothing))
        ' TX_INTERVENTORES fills positions 38 and 39.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_INTERVENTORES", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_INTERVENTORES", System.Data.DataRowVersion.Original, Nothing))
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_INTERVENTORES1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_INTERVENTORES", System.Data.DataRowVersion.Original, Nothing))
        ' TX_JEFE_ADMINISTRACION at positions 40 and 41 and TX_JEFE_SECCION at 42 and 43 follow in
        ' that order, as in the WHERE text.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_JEFE_ADMINISTRACION", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_JEFE_ADMINISTRACION", System.Data.DataRowVersion.Original, Nothing))
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_JEFE_ADMINISTRACION1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_JEFE_ADMINISTRACION", System.Data.DataRowVersion.Original, Nothing))
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_JEFE_SECCION", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_JEFE_SECCION", System.Data.DataRowVersion.Original, Nothing))
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_JEFE_SECCION1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_JEFE_SECCION", System.Data.DataRowVersion.Original, Nothing))
        ' TX_PERSONAL_FABRICACION, at positions 44 and 45, is the last 160-character pair.
        ' TX_TITULO_INVERSION after it goes back to 150.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_PERSONAL_FABRICACION", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PERSONAL_FABRICACION", System.Data.DataRowVersion.Original, Nothing))
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_PERSONAL_FABRICACION1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PERSONAL_FABRICACION", System.Data.DataRowVersion.Original, Nothing))
        ' TX_TITULO_INVERSION is the 23rd checked column. It fills positions 46 and 47 with size
        ' 150, like TX_ACTIVIDAD_INVERSION.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_TITULO_INVERSION", System.Data.OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TITULO_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        ' That closes the delete parameters: 1 key + 2 × 23 checked columns = 47, matching the 47
        ' placeholders.
        OleDbDeleteCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_TITULO_INVERSION1", System.Data.OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TITULO_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbInsertCommandInfoEconomica
        '
        OleDbInsertCommandInfoEconomica.CommandText = "INSERT INTO PATCD_INFO_ECONOMICA(FH_CIERRE_EJERCICIO_312, FH_CIERRE_EJERCICIO_315," & _
            " ID_SOLICITUD, LB_INVERSION_PREVISTA, LB_OBJETIVO_INVERSION, LB_RELACION_PRODUCTO" & _
            "R, LG_PROVISIONAL, NU_AMPLIACION_CAPITAL, NU_BENEFICIOS, NU_MESES_PERIODO1, NU_ME" & _
            "SES_PERIODO2, NU_MESES_PERIODO3, NU_OTRAS_SUBVENCION, NU_OTROS_PROPIOS, NU_PRESTA" & _
            "MOS, NU_SUBVENCION_CAPITAL, TX_ACTIVIDAD_INVERSION, TX_ASAMBLEA_GENERAL, TX_CONSE" & _
            "JO_RECTOR, TX_DIRECTOR, TX_ENCARGADO_MANTENIMIENTO, TX_ENCARGADO_PROCESO, TX_INTE" & _
            "RVENTORES, TX_JEFE_ADMINISTRACION, TX_JEFE_SECCION, TX_PERSONAL_FABRICACION, TX_T" & _
            "ITULO_INVERSION) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
            "?, ?, ?, ?, ?, ?, ?)"
        ' The INSERT above lists 27 columns and 27 placeholders, the same columns the SELECT
        ' reads. For a new column to round-trip, it must be added to this column list, the VALUES
        ' list, the parameters below, the SELECT and the UPDATE SET list. It must also be added to
        ' both WHERE clauses if changes to it are to be checked.
        OleDbInsertCommandInfoEconomica.Connection = conn
        ' These 27 parameters follow the column list of the INSERT above in order; the names are
        ' for reading only. An insert checks nothing, so no Original values are needed.
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("FH_CIERRE_EJERCICIO_312", System.Data.OleDb.OleDbType.DBDate, 0, "FH_CIERRE_EJERCICIO_312"))
        ' The 315 date is bound as DBDate here too. The insert sends only the year, month and day
        ' of the row's value, and any time of day is not sent.
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("FH_CIERRE_EJERCICIO_315", System.Data.OleDb.OleDbType.DBDate, 0, "FH_CIERRE_EJERCICIO_315"))
        ' ID_SOLICITUD is third here, not first as in the WHERE clauses, because the insert
        ' follows its own column list. The key is written like any other column, so the database
        ' alone decides whether it accepts a repeated or null key.
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_SOLICITUD", System.Data.OleDb.OleDbType.Integer, 0, "ID_SOLICITUD"))
        ' The three LB_ columns are written by the insert and the update but appear in no WHERE
        ' clause. They take no part in the concurrency check: a row whose stored state differs
        ' from the loaded one only in these columns still matches. Size 0 leaves their length to
        ' be taken from each value.
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("LB_INVERSION_PREVISTA", System.Data.OleDb.OleDbType.VarWChar, 0, "LB_INVERSION_PREVISTA"))
        ' With size 0, the whole LB_OBJETIVO_INVERSION string is sent, however long it is. The TX_
        ' columns get a fixed limit instead.
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("LB_OBJETIVO_INVERSION", System.Data.OleDb.OleDbType.VarWChar, 0, "LB_OBJETIVO_INVERSION"))
        ' LB_RELACION_PRODUCTOR is the last of the three unchecked columns. In the insert it is
        ' position 6, just before LG_PROVISIONAL.
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("LB_RELACION_PRODUCTOR", System.Data.OleDb.OleDbType.VarWChar, 0, "LB_RELACION_PRODUCTOR"))
        ' LG_PROVISIONAL goes in at position 7 as SmallInt. A DBNull in the row is inserted as
        ' NULL. Later updates and deletes of that row then pass their check through the IS NULL
        ' twin.
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("LG_PROVISIONAL", System.Data.OleDb.OleDbType.SmallInt, 0, "LG_PROVISIONAL"))
        ' From here the NU_ amounts are Double, at insert positions 8 and 9. The three SmallInt
        ' period counts sit at 10 to 12, and the other four amounts sit at 13 to 16.
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_AMPLIACION_CAPITAL", System.Data.OleDb.OleDbType.Double, 0, "NU_AMPLIACION_CAPITAL"))
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_BENEFICIOS", System.Data.OleDb.OleDbType.Double, 0, "NU_BENEFICIOS"))
        ' The period counts are SmallInt, numbered 1 to 3 in the column list and in the
        ' parameters. Period 1 is insert position 10.
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_MESES_PERIODO1", System.Data.OleDb.OleDbType.SmallInt, 0, "NU_MESES_PERIODO1"))
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_MESES_PERIODO2", System.Data.OleDb.OleDbType.SmallInt, 0, "NU_MESES_PERIODO2"))
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_MESES_PERIODO3", System.Data.OleDb.OleDbType.SmallInt, 0, "NU_MESES_PERIODO3"))
        ' NU_OTRAS_SUBVENCION, at position 13, comes before NU_OTROS_PROPIOS at 14. Swapping these
        ' two Adds would store each amount in the other column without any error.
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_OTRAS_SUBVENCION", System.Data.OleDb.OleDbType.Double, 0, "NU_OTRAS_SUBVENCION"))
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_OTROS_PROPIOS", System.Data.OleDb.OleDbType.Double, 0, "NU_OTROS_PROPIOS"))
        ' NU_PRESTAMOS is insert position 15, the same position it has in the update's SET list.
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_PRESTAMOS", System.Data.OleDb.OleDbType.Double, 0, "NU_PRESTAMOS"))
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_SUBVENCION_CAPITAL", System.Data.OleDb.OleDbType.Double, 0, "NU_SUBVENCION_CAPITAL"))
        ' A TX_ACTIVIDAD_INVERSION longer than 150 characters is cut to 150 when inserted, the
        ' same limit its WHERE parameters use.
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_ACTIVIDAD_INVERSION", System.Data.OleDb.OleDbType.VarWChar, 150, "TX_ACTIVIDAD_INVERSION"))
        ' The 160-character text columns run from position 18 to 26, in the order of the insert's
        ' column list.
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_ASAMBLEA_GENERAL", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_ASAMBLEA_GENERAL"))
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_CONSEJO_RECTOR", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_CONSEJO_RECTOR"))
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_DIRECTOR", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_DIRECTOR"))
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_ENCARGADO_MANTENIMIENTO", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_ENCARGADO_MANTENIMIENTO"))
        ' TX_ENCARGADO_PROCESO is position 22. The insert and SET lists keep it right after
        ' TX_ENCARGADO_MANTENIMIENTO, as the WHERE text does.
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_ENCARGADO_PROCESO", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_ENCARGADO_PROCESO"))
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_INTERVENTORES", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_INTERVENTORES"))
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_JEFE_ADMINISTRACION", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_JEFE_ADMINISTRACION"))
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_JEFE_SECCION", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_JEFE_SECCION"))
        ' TX_PERSONAL_FABRICACION is position 26, second to last, before TX_TITULO_INVERSION.
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_PERSONAL_FABRICACION", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_PERSONAL_FABRICACION"))
        ' That makes 27 insert parameters, one per listed column, matching the 27 placeholders.
        OleDbInsertCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_TITULO_INVERSION", System.Data.OleDb.OleDbType.VarWChar, 150, "TX_TITULO_INVERSION"))
        '
        'OleDbSelectCommandInfoEconomica
        '
        OleDbSelectCommandInfoEconomica.CommandText = "SELECT FH_CIERRE_EJERCICIO_312, FH_CIERRE_EJERCICIO_315, ID_SOLICITUD, LB_INVERSIO" & _
        "N_PREVISTA, LB_OBJETIVO_INVERSION, LB_RELACION_PRODUCTOR, LG_PROVISIONAL, NU_AMPL" & _
        "IACION_CAPITAL, NU_BENEFICIOS, NU_MESES_PERIODO1, NU_MESES_PERIODO2, NU_MESES_PER" & _
        "IODO3, NU_OTRAS_SUBVENCION, NU_OTROS_PROPIOS, NU_PRESTAMOS, NU_SUBVENCION_CAPITAL" & _
        ", TX_ACTIVIDAD_INVERSION, TX_ASAMBLEA_GENERAL, TX_CONSEJO_RECTOR, TX_DIRECTOR, TX" & _
        "_ENCARGADO_MANTENIMIENTO, TX_ENCARGADO_PROCESO, TX_INTERVENTORES, TX_JEFE_ADMINIS" & _
        "TRACION, TX_JEFE_SECCION, TX_PERSONAL_FABRICACION, TX_TITULO_INVERSION " & _
        "FROM PATCD_INFO_ECONOMICA WHERE (ID_SOLICITUD = ?)"
        ' If the connection is closed when Fill or Update runs, the adapter opens it and closes it
        ' again afterwards. An open connection is left open.
        OleDbSelectCommandInfoEconomica.Connection = conn
        ' Only the SELECT uses idSolicitud, bound once here, so Fill loads the economic details of
        ' that one application. If there are none, Fill adds no rows and returns 0. The parameter
        ' type is inferred from the Integer value. The other three commands read their values from
        ' each DataRow through SourceColumn when Update runs, so this argument does not limit
        ' which rows they write or match.
        OleDbSelectCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_SOLICITUD", CObj(idSolicitud)))
        '
        'OleDbUpdateCommandInfoEconomica
        '
        OleDbUpdateCommandInfoEconomica.CommandText = "UPDATE PATCD_INFO_ECONOMICA SET FH_CIERRE_EJERCICIO_312 = ?, FH_CIERRE_EJERCICIO_3" & _
            "15 = ?, ID_SOLICITUD = ?, LB_INVERSION_PREVISTA = ?, LB_OBJETIVO_INVERSION = ?, L" & _
            "B_RELACION_PRODUCTOR = ?, LG_PROVISIONAL = ?, NU_AMPLIACION_CAPITAL = ?, NU_BENE" & _
            "FICIOS = ?, NU_MESES_PERIODO1 = ?, NU_MESES_PERIODO2 = ?, NU_MESES_PERIODO3 = ?," & _
            " NU_OTRAS_SUBVENCION = ?, NU_OTROS_PROPIOS = ?, NU_PRESTAMOS = ?, NU_SUBVENCION_" & _
            "CAPITAL = ?, TX_ACTIVIDAD_INVERSION = ?, TX_ASAMBLEA_GENERAL = ?, TX_CONSEJO_RECT" & _
            "OR = ?, TX_DIRECTOR = ?, TX_ENCARGADO_MANTENIMIENTO = ?, TX_ENCARGADO_PROCESO = ?" & _
            ", TX_INTERVENTORES = ?, TX_JEFE_ADMINISTRACION = ?, TX_JEFE_SECCION = ?, TX_PERSO" & _
            "NAL_FABRICACION = ?, TX_TITULO_INVERSION = ? WHERE (ID_SOLICITUD = ?) AND (FH_CIE" & _
            "RRE_EJERCICIO_312 = ? OR ? IS NULL AND FH_CIERRE_EJERCICIO_312 IS NULL) AND (FH_C" & _
            "IERRE_EJERCICIO_315 = ? OR ? IS NULL AND FH_CIERRE_EJERCICIO_315 IS NULL) AND (LG" & _
            "_PROVISIONAL = ? OR ? IS NULL AND LG_PROVISIONAL IS NULL) AND (NU_AMPLIACION_CAP" & _
            "ITAL = ? OR ? IS NULL AND NU_AMPLIACION_CAPITAL IS NULL) AND (NU_BENEFICIOS = ? " & _
            "OR ? IS NULL AND NU_BENEFICIOS IS NULL) AND (NU_MESES_PERIODO1 = ? OR ? IS NULL A" & _
            "ND NU_MESES_PERIODO1 IS NULL) AND (NU_MESES_PERIODO2 = ? OR ? IS NULL AND NU_MESE" & _
            "S_PERIODO2 IS NULL) AND (NU_MESES_PERIODO3 = ? OR ? IS NULL AND NU_MESES_PERIODO3" & _
            " IS NULL) AND (NU_OTRAS_SUBVENCION = ? OR ? IS NULL AND NU_OTRAS_SUBVENCION IS NU" & _
            "LL) AND (NU_OTROS_PROPIOS = ? OR ? IS NULL AND NU_OTROS_PROPIOS IS NULL) AND (NU_" & _
            "PRESTAMOS = ? OR ? IS NULL AND NU_PRESTAMOS IS NULL) AND (NU_SUBVENCION_CAPITAL =" & _
            " ? OR ? IS NULL AND NU_SUBVENCION_CAPITAL IS NULL) AND (TX_ACTIVIDAD_INVERSION = " & _
            "? OR ? IS NULL AND TX_ACTIVIDAD_INVERSION IS NULL) AND (TX_ASAMBLEA_GENERAL = ? O" & _
            "R ? IS NULL AND TX_ASAMBLEA_GENERAL IS NULL) AND (TX_CONSEJO_RECTOR = ? OR ? IS N" & _
            "ULL AND TX_CONSEJO_RECTOR IS NULL) AND (TX_DIRECTOR = ? OR ? IS NULL AND TX_DIREC" & _
            "TOR IS NULL) AND (TX_ENCARGADO_MANTENIMIENTO = ? OR ? IS NULL AND TX_ENCARGADO_MA" & _
            "NTENIMIENTO IS NULL) AND (TX_ENCARGADO_PROCESO = ? OR ? IS NULL AND TX_ENCARGADO_" & _
            "PROCESO IS NULL) AND (TX_INTERVENTORES = ? OR ? IS NULL AND TX_INTERVENTORES IS N" & _
            "ULL) AND (TX_JEFE_ADMINISTRACION = ? OR ? IS NULL AND TX_JEFE_ADMINISTRACION IS N" & _
            "ULL) AND (TX_JEFE_SECCION = ? OR ? IS NULL AND TX_JEFE_SECCION IS NULL) AND (TX_P" & _
            "ERSONAL_FABRICACION = ? OR ? IS NULL AND TX_PERSONAL_FABRICACION IS NULL) AND (TX" & _
            "_TITULO_INVERSION = ? OR ? IS NULL AND TX_TITULO_INVERSION IS NULL)"
        ' The UPDATE above reuses the same 47-placeholder WHERE clause as the delete. A concurrent
        ' change to the key or to any of the 23 checked columns makes it affect zero rows and
        ' raise DBConcurrencyException.
        OleDbUpdateCommandInfoEconomica.Connection = conn
        ' The first 27 parameters fill the SET list in order. They carry no version, so they take
        ' the Current value of each column. The 47 parameters that follow, starting at
        ' Original_ID_SOLICITUD, fill the WHERE clause and take the Original value. That gives 27
        ' + 1 + 23 × 2 = 74 parameters for the 74 placeholders of the statement.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("FH_CIERRE_EJERCICIO_312", System.Data.OleDb.OleDbType.DBDate, 0, "FH_CIERRE_EJERCICIO_312"))
        ' The SET parameters read Current values. A Modified row whose 315 date did not change
        ' still sends that date, because the SET list names every one of the 27 columns, not only
        ' the changed ones.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("FH_CIERRE_EJERCICIO_315", System.Data.OleDb.OleDbType.DBDate, 0, "FH_CIERRE_EJERCICIO_315"))
        ' ID_SOLICITUD is in the SET list, so a changed key in the DataRow is written as the new
        ' value. The WHERE clause still finds the row through the original key.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_SOLICITUD", System.Data.OleDb.OleDbType.Integer, 0, "ID_SOLICITUD"))
        ' The LB_ columns are set from the row's current values, but the WHERE clause does not
        ' test them. A value that another user stored in them after the load is replaced by this
        ' row's value, with no concurrency error.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("LB_INVERSION_PREVISTA", System.Data.OleDb.OleDbType.VarWChar, 0, "LB_INVERSION_PREVISTA"))
        ' LB_OBJETIVO_INVERSION is SET position 5. Size 0 sends the full string, as in the insert.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("LB_OBJETIVO_INVERSION", System.Data.OleDb.OleDbType.VarWChar, 0, "LB_OBJETIVO_INVERSION"))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("LB_RELACION_PRODUCTOR", System.Data.OleDb.OleDbType.VarWChar, 0, "LB_RELACION_PRODUCTOR"))
        ' LG_PROVISIONAL at SET position 7 sends the current flag. Its Original copies further
        ' down, at positions 33 and 34, are what the WHERE clause compares.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("LG_PROVISIONAL", System.Data.OleDb.OleDbType.SmallInt, 0, "LG_PROVISIONAL"))
        ' The NU_ amounts fill SET positions 8, 9 and 13 to 16 as Double. They are the same type
        ' as their Original copies in the WHERE section.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_AMPLIACION_CAPITAL", System.Data.OleDb.OleDbType.Double, 0, "NU_AMPLIACION_CAPITAL"))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_BENEFICIOS", System.Data.OleDb.OleDbType.Double, 0, "NU_BENEFICIOS"))
        ' The period counts fill SET positions 10 to 12 as SmallInt, matching the type of their
        ' Original copies.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_MESES_PERIODO1", System.Data.OleDb.OleDbType.SmallInt, 0, "NU_MESES_PERIODO1"))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_MESES_PERIODO2", System.Data.OleDb.OleDbType.SmallInt, 0, "NU_MESES_PERIODO2"))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_MESES_PERIODO3", System.Data.OleDb.OleDbType.SmallInt, 0, "NU_MESES_PERIODO3"))
        ' NU_OTRAS_SUBVENCION at SET position 13 comes before NU_OTROS_PROPIOS at 14, the same
        ' order as in the insert.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_OTRAS_SUBVENCION", System.Data.OleDb.OleDbType.Double, 0, "NU_OTRAS_SUBVENCION"))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_OTROS_PROPIOS", System.Data.OleDb.OleDbType.Double, 0, "NU_OTROS_PROPIOS"))
        ' NU_PRESTAMOS is SET position 15. The current amount it sends is what the row holds after
        ' a successful update.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_PRESTAMOS", System.Data.OleDb.OleDbType.Double, 0, "NU_PRESTAMOS"))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_SUBVENCION_CAPITAL", System.Data.OleDb.OleDbType.Double, 0, "NU_SUBVENCION_CAPITAL"))
        ' The size 150 here has to match the 150 of the two Original copies of
        ' TX_ACTIVIDAD_INVERSION below and the size used in the insert.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_ACTIVIDAD_INVERSION", System.Data.OleDb.OleDbType.VarWChar, 150, "TX_ACTIVIDAD_INVERSION"))
        ' From TX_ASAMBLEA_GENERAL to TX_PERSONAL_FABRICACION, the SET parameters use size 160, at
        ' positions 18 to 26.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_ASAMBLEA_GENERAL", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_ASAMBLEA_GENERAL"))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_CONSEJO_RECTOR", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_CONSEJO_RECTOR"))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_DIRECTOR", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_DIRECTOR"))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_ENCARGADO_MANTENIMIENTO", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_ENCARGADO_MANTENIMIENTO"))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_ENCARGADO_PROCESO", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_ENCARGADO_PROCESO"))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_INTERVENTORES", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_INTERVENTORES"))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_JEFE_ADMINISTRACION", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_JEFE_ADMINISTRACION"))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_JEFE_SECCION", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_JEFE_SECCION"))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_PERSONAL_FABRICACION", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_PERSONAL_FABRICACION"))
        ' TX_TITULO_INVERSION is the 27th SET parameter. The next parameter,
        ' Original_ID_SOLICITUD, binds the first placeholder after WHERE, at position 28.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_TITULO_INVERSION", System.Data.OleDb.OleDbType.VarWChar, 150, "TX_TITULO_INVERSION"))
        ' The key is compared with plain equality and has no IS NULL twin, unlike every other
        ' checked column. A row whose original ID_SOLICITUD is DBNull can never match, either here
        ' or in the delete.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_ID_SOLICITUD", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        ' The pairing here is the same as in the delete. The first copy and its twin carry the
        ' same value, but a pair moved out of place breaks every later binding.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_CIERRE_EJERCICIO_312", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_CIERRE_EJERCICIO_312", System.Data.DataRowVersion.Original, Nothing))
        ' Every update WHERE position equals the delete position plus the 27 SET parameters. This
        ' twin, at position 3 in the delete, is position 30 here. For a row whose 312 date went
        ' from NULL to a date, the SET part writes the new date. Positions 29 and 30 still send
        ' NULL, so the row matches only while the stored date is NULL.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_CIERRE_EJERCICIO_3121", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_CIERRE_EJERCICIO_312", System.Data.DataRowVersion.Original, Nothing))
        ' FH_CIERRE_EJERCICIO_315 takes update positions 31 and 32, which are delete positions 4
        ' and 5 plus 27.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_CIERRE_EJERCICIO_315", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_CIERRE_EJERCICIO_315", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_CIERRE_EJERCICIO_3151", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_CIERRE_EJERCICIO_315", System.Data.DataRowVersion.Original, Nothing))
        ' LG_PROVISIONAL originals fill positions 33 and 34. A flag changed in the DataRow is
        ' written by SET position 7 but tested here with its old value.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_LG_PROVISIONAL", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_PROVISIONAL", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_LG_PROVISIONAL1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_PROVISIONAL", System.Data.DataRowVersion.Original, Nothing))
        ' NU_AMPLIACION_CAPITAL pair, at positions 35 and 36. In the delete it sits at 8 and 9,
        ' and 8 + 27 = 35.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_AMPLIACION_CAPITAL", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AMPLIACION_CAPITAL", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_AMPLIACION_CAPITAL1", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AMPLIACION_CAPITAL", System.Data.DataRowVersion.Original, Nothing))
        ' NU_BENEFICIOS originals fill positions 37 and 38.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_BENEFICIOS", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_BENEFICIOS", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_BENEFICIOS1", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_BENEFICIOS", System.Data.DataRowVersion.Original, Nothing))
        ' NU_MESES_PERIODO1 pair, at positions 39 and 40. The twin's name ends in 11, as in the
        ' delete.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_MESES_PERIODO1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_MESES_PERIODO1", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_MESES_PERIODO11", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_MESES_PERIODO1", System.Data.DataRowVersion.Original, Nothing))
        ' NU_MESES_PERIODO2 fills positions 41 and 42, and period 3 follows at 43 and 44.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_MESES_PERIODO2", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_MESES_PERIODO2", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_MESES_PERIODO21", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_MESES_PERIODO2", System.Data.DataRowVersion.Original, Nothing))
        ' NU_MESES_PERIODO3 is the last SmallInt pair, at positions 43 and 44.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_MESES_PERIODO3", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_MESES_PERIODO3", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_MESES_PERIODO31", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_MESES_PERIODO3", System.Data.DataRowVersion.Original, Nothing))
        ' NU_OTRAS_SUBVENCION originals fill positions 45 and 46.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_OTRAS_SUBVENCION", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_OTRAS_SUBVENCION", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_OTRAS_SUBVENCION1", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_OTRAS_SUBVENCION", System.Data.DataRowVersion.Original, Nothing))
        ' NU_OTROS_PROPIOS originals fill positions 47 and 48.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_OTROS_PROPIOS", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_OTROS_PROPIOS", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_OTROS_PROPIOS1", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_OTROS_PROPIOS", System.Data.DataRowVersion.Original, Nothing))
        ' Worked case: a row loaded with NU_PRESTAMOS 5000 and edited to 6000 sends 6000 at SET
        ' position 15 and 5000 at positions 49 and 50. A stored 5000 matches and becomes 6000. A
        ' stored 5500 from another user matches no row, so DBConcurrencyException is raised.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_PRESTAMOS", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRESTAMOS", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_PRESTAMOS1", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PRESTAMOS", System.Data.DataRowVersion.Original, Nothing))
        ' NU_SUBVENCION_CAPITAL originals fill positions 51 and 52, the last Double pair.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_SUBVENCION_CAPITAL", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_SUBVENCION_CAPITAL", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_SUBVENCION_CAPITAL1", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_SUBVENCION_CAPITAL", System.Data.DataRowVersion.Original, Nothing))
        ' TX_ACTIVIDAD_INVERSION originals fill positions 53 and 54 with size 150.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_ACTIVIDAD_INVERSION", System.Data.OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ACTIVIDAD_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_ACTIVIDAD_INVERSION1", System.Data.OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ACTIVIDAD_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        ' TX_ASAMBLEA_GENERAL originals fill positions 55 and 56. The 160-character pairs run up
        ' to position 72.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_ASAMBLEA_GENERAL", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ASAMBLEA_GENERAL", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_ASAMBLEA_GENERAL1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ASAMBLEA_GENERAL", System.Data.DataRowVersion.Original, Nothing))
        ' TX_CONSEJO_RECTOR originals fill positions 57 and 58.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_CONSEJO_RECTOR", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CONSEJO_RECTOR", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_CONSEJO_RECTOR1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CONSEJO_RECTOR", System.Data.DataRowVersion.Original, Nothing))
        ' TX_DIRECTOR originals fill positions 59 and 60.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_DIRECTOR", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DIRECTOR", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_DIRECTOR1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_DIRECTOR", System.Data.DataRowVersion.Original, Nothing))
        ' TX_ENCARGADO_MANTENIMIENTO originals fill positions 61 and 62, before
        ' TX_ENCARGADO_PROCESO.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_ENCARGADO_MANTENIMIENTO", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ENCARGADO_MANTENIMIENTO", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_ENCARGADO_MANTENIMIENTO1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ENCARGADO_MANTENIMIENTO", System.Data.DataRowVersion.Original, Nothing))
        ' TX_ENCARGADO_PROCESO originals fill positions 63 and 64.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_ENCARGADO_PROCESO", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ENCARGADO_PROCESO", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_ENCARGADO_PROCESO1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_ENCARGADO_PROCESO", System.Data.DataRowVersion.Original, Nothing))
        ' TX_INTERVENTORES originals fill positions 65 and 66.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_INTERVENTORES", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_INTERVENTORES", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_INTERVENTORES1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_INTERVENTORES", System.Data.DataRowVersion.Original, Nothing))
        ' TX_JEFE_ADMINISTRACION originals fill positions 67 and 68.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_JEFE_ADMINISTRACION", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_JEFE_ADMINISTRACION", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_JEFE_ADMINISTRACION1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_JEFE_ADMINISTRACION", System.Data.DataRowVersion.Original, Nothing))
        ' TX_JEFE_SECCION originals fill positions 69 and 70.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_JEFE_SECCION", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_JEFE_SECCION", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_JEFE_SECCION1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_JEFE_SECCION", System.Data.DataRowVersion.Original, Nothing))
        ' TX_PERSONAL_FABRICACION originals fill positions 71 and 72, the last pair with size 160.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_PERSONAL_FABRICACION", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PERSONAL_FABRICACION", System.Data.DataRowVersion.Original, Nothing))
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_PERSONAL_FABRICACION1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_PERSONAL_FABRICACION", System.Data.DataRowVersion.Original, Nothing))
        ' TX_TITULO_INVERSION originals start at position 73. Its twin at 74 is the last
        ' parameter, matching 47 + 27 = 74.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_TITULO_INVERSION", System.Data.OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TITULO_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        ' This is the last of the 74 update parameters; any extra Add must go at its matching
        ' placeholder position, not at the end.
        OleDbUpdateCommandInfoEconomica.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_TITULO_INVERSION1", System.Data.OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_TITULO_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbAdapterInfoEconomica
        '
        OleDbAdapterInfoEconomica.DeleteCommand = OleDbDeleteCommandInfoEconomica
        ' The command used for each row follows its RowState. Added rows go to the insert,
        ' Modified rows to the update and Deleted rows to the delete; Unchanged rows send nothing.
        ' After a row succeeds, the adapter accepts its changes by default, so its current values
        ' become the originals for the next concurrency check.
        OleDbAdapterInfoEconomica.InsertCommand = OleDbInsertCommandInfoEconomica
        ' Fill runs SelectCommand with the idSolicitud bound above. Filling the same table twice
        ' adds the rows again unless the table has a primary key. With a key, matching rows are
        ' refreshed instead.
        OleDbAdapterInfoEconomica.SelectCommand = OleDbSelectCommandInfoEconomica
        ' When an update or delete affects zero rows, Update stops with DBConcurrencyException,
        ' because ContinueUpdateOnError is not set here. The adapter does not undo rows it already
        ' sent before the failing one.
        OleDbAdapterInfoEconomica.UpdateCommand = OleDbUpdateCommandInfoEconomica

        ' The caller owns the returned adapter and its four commands; nothing here disposes them.
        Return OleDbAdapterInfoEconomica
    End Function

#End Region

End Class
