Imports System.Data.OleDb
Imports BOL

Partial Public Class Solicitudes


#Region "TableAdapter"

    ''' <summary>
    ''' Builds an adapter over PATCD_MODELOS_IC for one request, with select, insert, update and
    ''' delete commands all bound to Me.conn. eco filters LG_ECOLOGICO only when it is exactly 0 or
    ''' 1, and ic01 filters LG_IC01_IC02 only when it is exactly 1 or 2. Any other value, including
    ''' a fraction such as 0.5, leaves that filter off.
    ''' </summary>
    Private Function GetAdapterModeloIC(ByVal idSolicitud As Integer, ByVal eco As Decimal, ByVal ic01 As Decimal) As OleDbDataAdapter

        ' The adapter starts with no commands and receives all four only at the end, after each
        ' command has its text, connection and parameters. No statement in this method executes a
        ' command or opens Me.conn, so no database work happens until the caller runs Fill or
        ' Update on the returned adapter.
        Dim adapter As New OleDbDataAdapter
        ' These three are declared without New and hold Nothing until they are created below. Any
        ' use of them, including the call that receives all three, has to come after their
        ' creation, while the select command is created already at its declaration.
        Dim deleteCommand As OleDbCommand
        Dim insertCommand As OleDbCommand
        Dim selectCommand As New OleDbCommand
        Dim updateCommand As OleDbCommand

        ' The three write commands are created first so they can be passed together to
        ' AsignarTransaccion. The select command is not passed and stays as created.
        insertCommand = New OleDbCommand()
        ' Each write command is created with no text, connection or parameters. All three are
        ' filled in further down, after the call that follows.
        updateCommand = New OleDbCommand()
        deleteCommand = New OleDbCommand()
        ' This call receives the three commands while they are still empty. Their CommandText,
        ' Connection and Parameters are all assigned after it returns, so it runs on commands that
        ' carry none of these yet.
        AsignarTransaccion(insertCommand, updateCommand, deleteCommand)

        ' OLE DB binds "?" placeholders by position, not by parameter name. Every Parameters.Add
        ' in this method must follow the order of the placeholders in its command text.
        selectCommand.CommandText = "SELECT C_MATERIA, DS_DESC_COMERCIAL, ID_SOLICITUD, LG_ECOLOGICO, LG_IC01_IC02, NU_CANTIDAD_1, NU_CANTIDAD_2, NU_CANTIDAD_3, NU_CANTIDAD_4, NU_CANTIDAD_5, NU_CANTIDAD_6, NU_CANTIDAD_TER, NU_VALOR_1, NU_VALOR_2, NU_VALOR_3, NU_VALOR_4, NU_VALOR_5, NU_VALOR_6, NU_VALOR_TER, TX_UNIDAD_MEDIDA FROM PATCD_MODELOS_IC WHERE ID_SOLICITUD=?"
        ' The select command shares Me.conn with the three write commands, so Fill and Update on
        ' the returned adapter use one connection. DataAdapter.Fill and Update open that
        ' connection themselves when it is closed and close it again afterwards, and they leave it
        ' open when it was already open.
        selectCommand.Connection = Me.conn
        ' ID_SOLICITUD is always the first placeholder, so its parameter has to be added before
        ' either optional filter.
        selectCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitud))
        ' Each filter's text and parameter are added in the same branch, which keeps placeholder
        ' order and parameter order aligned. Example: eco = 2, ic01 = 1 gives "WHERE
        ' ID_SOLICITUD=? AND (LG_IC01_IC02=?)" with two parameters. eco = 0, ic01 = 0 gives only
        ' the LG_ECOLOGICO filter.
        If eco = 0 Or eco = 1 Then
            ' In Visual Basic, += on a String appends, so the filter lands after "ID_SOLICITUD=?"
            ' and narrows the result with AND. The Decimal test is exact: eco = 1.0 matches 1 and
            ' adds the filter, while eco = 1.0001 or eco = -1 skips it and returns rows with any
            ' LG_ECOLOGICO.
            selectCommand.CommandText += " AND (LG_ECOLOGICO=?)"
            ' The name/value constructor infers the parameter type from the Decimal argument, not
            ' from the SmallInt type the write commands use for this column.
            selectCommand.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", eco))
        End If
        ' This block runs after the LG_ECOLOGICO block, so with both filters active the text ends
        ' "ID_SOLICITUD=? AND (LG_ECOLOGICO=?) AND (LG_IC01_IC02=?)". Example: idSolicitud = 7,
        ' eco = 1, ic01 = 2 binds 7, 1, 2 in that order. Swapping the two blocks would still keep
        ' text and parameters in step, because each block adds both. The two tests are
        ' independent, so either filter can apply without the other.
        If ic01 = 1 Or ic01 = 2 Then
            selectCommand.CommandText += " AND (LG_IC01_IC02=?)"
            selectCommand.Parameters.Add(New OleDbParameter("LG_IC01_IC02", ic01))
        End If

        ' Twenty columns and twenty placeholders. The parameters below follow this column list in
        ' order. Each one is bound by source column name to the row's current value, so the
        ' DataTable column names must match these strings exactly.
        insertCommand.CommandText = "INSERT INTO PATCD_MODELOS_IC(C_MATERIA, DS_DESC_COMERCIAL, ID_SOLICITUD, LG_ECOLOGICO, LG_IC01_IC02, NU_CANTIDAD_1, NU_CANTIDAD_2, NU_CANTIDAD_3, NU_CANTIDAD_4, NU_CANTIDAD_5, NU_CANTIDAD_6, NU_CANTIDAD_TER, NU_VALOR_1, NU_VALOR_2, NU_VALOR_3, NU_VALOR_4, NU_VALOR_5, NU_VALOR_6, NU_VALOR_TER, TX_UNIDAD_MEDIDA) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        ' The insert has no WHERE clause and no original-value parameters. It runs for each row
        ' whose RowState is Added and sends only that row's current values.
        insertCommand.Connection = Me.conn
        ' The four-argument constructor sets name, type, size and source column, and leaves
        ' SourceVersion at its default, Current. The adapter therefore copies the row's present
        ' value into each insert parameter at the moment the command runs, not when the parameter
        ' is created.
        insertCommand.Parameters.Add(New OleDbParameter("C_MATERIA", OleDbType.[Integer], 0, "C_MATERIA"))
        ' The sizes 150 and 40 cap how much text is sent for the two text columns. The numeric
        ' parameters take size 0 because their width is fixed by the type.
        insertCommand.Parameters.Add(New OleDbParameter("DS_DESC_COMERCIAL", OleDbType.VarWChar, 150, "DS_DESC_COMERCIAL"))
        ' ID_SOLICITUD is taken from the row, not from the idSolicitud argument. A row added to
        ' the table is inserted under whatever ID_SOLICITUD it carries, even one that differs from
        ' the request this adapter selects.
        insertCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.[Integer], 0, "ID_SOLICITUD"))
        ' LG_ECOLOGICO and LG_IC01_IC02 are also written from the row. An inserted row whose flags
        ' fall outside the active select filters is still stored, but a later Fill with the same
        ' eco and ic01 will not return it. Example: with ic01 = 1 in the filter, a row inserted
        ' with LG_IC01_IC02 = 2 is saved and stays out of that adapter's results.
        insertCommand.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        insertCommand.Parameters.Add(New OleDbParameter("LG_IC01_IC02", OleDbType.SmallInt, 0, "LG_IC01_IC02"))
        ' The seven quantity columns, NU_CANTIDAD_1 to NU_CANTIDAD_6 and NU_CANTIDAD_TER, are
        ' bound as 32-bit OleDbType.Integer, the same type the update and delete use for them.
        insertCommand.Parameters.Add(New OleDbParameter("NU_CANTIDAD_1", OleDbType.[Integer], 0, "NU_CANTIDAD_1"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_CANTIDAD_2", OleDbType.[Integer], 0, "NU_CANTIDAD_2"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_CANTIDAD_3", OleDbType.[Integer], 0, "NU_CANTIDAD_3"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_CANTIDAD_4", OleDbType.[Integer], 0, "NU_CANTIDAD_4"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_CANTIDAD_5", OleDbType.[Integer], 0, "NU_CANTIDAD_5"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_CANTIDAD_6", OleDbType.[Integer], 0, "NU_CANTIDAD_6"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_CANTIDAD_TER", OleDbType.[Integer], 0, "NU_CANTIDAD_TER"))
        ' The seven value columns, NU_VALOR_1 to NU_VALOR_6 and NU_VALOR_TER, are bound as
        ' OleDbType.Double, a floating-point type, while the quantities above are whole numbers.
        insertCommand.Parameters.Add(New OleDbParameter("NU_VALOR_1", OleDbType.[Double], 0, "NU_VALOR_1"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_VALOR_2", OleDbType.[Double], 0, "NU_VALOR_2"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_VALOR_3", OleDbType.[Double], 0, "NU_VALOR_3"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_VALOR_4", OleDbType.[Double], 0, "NU_VALOR_4"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_VALOR_5", OleDbType.[Double], 0, "NU_VALOR_5"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_VALOR_6", OleDbType.[Double], 0, "NU_VALOR_6"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_VALOR_TER", OleDbType.[Double], 0, "NU_VALOR_TER"))
        ' TX_UNIDAD_MEDIDA is the twentieth parameter and matches the last "?" of the VALUES list.
        ' A DBNull in any source column is sent as NULL, so nullable columns need no special
        ' handling on insert.
        insertCommand.Parameters.Add(New OleDbParameter("TX_UNIDAD_MEDIDA", OleDbType.VarWChar, 40, "TX_UNIDAD_MEDIDA"))


        ' The update uses optimistic concurrency. SET takes the row's current values, and WHERE
        ' compares every column with the values originally read. If any of them changed in the
        ' database since the fill, no row matches, zero rows are affected, and DataAdapter.Update
        ' reports a concurrency violation.
        updateCommand.CommandText = "UPDATE PATCD_MODELOS_IC SET C_MATERIA = ?, DS_DESC_COMERCIAL = ?, ID_SOLICITUD = ?, LG_ECOLOGICO = ?, LG_IC01_IC02 = ?, NU_CANTIDAD_1 = ?, NU_CANTIDAD_2 = ?, NU_CANTIDAD_3 = ?, NU_CANTIDAD_4 = ?, NU_CANTIDAD_5 = ?, NU_CANTIDAD_6 = ?, NU_CANTIDAD_TER = ?, NU_VALOR_1 = ?, NU_VALOR_2 = ?, NU_VALOR_3 = ?, NU_VALOR_4 = ?, NU_VALOR_5 = ?, NU_VALOR_6 = ?, NU_VALOR_TER = ?, TX_UNIDAD_MEDIDA = ? WHERE (C_MATERIA = ?) AND (ID_SOLICITUD = ?) AND (LG_ECOLOGICO = ?) AND (LG_IC01_IC02 = ?) AND (DS_DESC_COMERCIAL = ? OR ? IS NULL AND DS_DESC_COMERCIAL IS NULL) AND (NU_CANTIDAD_1 = ? OR ? IS NULL AND NU_CANTIDAD_1 IS NULL) AND (NU_CANTIDAD_2 = ? OR ? IS NULL AND NU_CANTIDAD_2 IS NULL) AND (NU_CANTIDAD_3 = ? OR ? IS NULL AND NU_CANTIDAD_3 IS NULL) AND (NU_CANTIDAD_4 = ? OR ? IS NULL AND NU_CANTIDAD_4 IS NULL) AND (NU_CANTIDAD_5 = ? OR ? IS NULL AND NU_CANTIDAD_5 IS NULL) AND (NU_CANTIDAD_6 = ? OR ? IS NULL AND NU_CANTIDAD_6 IS NULL) AND (NU_CANTIDAD_TER = ? OR ? IS NULL AND NU_CANTIDAD_TER IS NULL) AND (NU_VALOR_1 = ? OR ? IS NULL AND NU_VALOR_1 IS NULL) AND (NU_VALOR_2 = ? OR ? IS NULL AND NU_VALOR_2 IS NULL) AND (NU_VALOR_3 = ? OR ? IS NULL AND NU_VALOR_3 IS NULL) AND (NU_VALOR_4 = ? OR ? IS NULL AND NU_VALOR_4 IS NULL) AND (NU_VALOR_5 = ? OR ? IS NULL AND NU_VALOR_5 IS NULL) AND (NU_VALOR_6 = ? OR ? IS NULL AND NU_VALOR_6 IS NULL) AND (NU_VALOR_TER = ? OR ? IS NULL AND NU_VALOR_TER IS NULL) AND (TX_UNIDAD_MEDIDA = ? OR ? IS NULL AND TX_UNIDAD_MEDIDA IS NULL)"
        ' The update runs for each row whose RowState is Modified. Its text holds 56 placeholders,
        ' 20 in SET and 36 in WHERE, and the Parameters.Add calls below must produce exactly that
        ' many in the same order.
        updateCommand.Connection = Me.conn
        ' The first 20 parameters supply the current version of each column, in the same order as
        ' the SET list.
        updateCommand.Parameters.Add(New OleDbParameter("C_MATERIA", OleDbType.[Integer], 0, "C_MATERIA"))
        ' If the width of DS_DESC_COMERCIAL changes, this size has to change in six places: the
        ' insert, this SET parameter, and both WHERE copies in the update and in the delete.
        updateCommand.Parameters.Add(New OleDbParameter("DS_DESC_COMERCIAL", OleDbType.VarWChar, 150, "DS_DESC_COMERCIAL"))
        ' C_MATERIA and ID_SOLICITUD are in SET as well, so an edit can change them, while WHERE
        ' still finds the row through their original values. Example: changing C_MATERIA from 10
        ' to 12 sends 12 here and 10 in the first WHERE parameter.
        updateCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.[Integer], 0, "ID_SOLICITUD"))
        ' Changing LG_ECOLOGICO or LG_IC01_IC02 in a row can move it out of the select filters.
        ' Once saved, a later Fill with the same eco and ic01 no longer returns that row.
        updateCommand.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        updateCommand.Parameters.Add(New OleDbParameter("LG_IC01_IC02", OleDbType.SmallInt, 0, "LG_IC01_IC02"))
        ' The quantities follow the SET list in column order. A new column added to the table
        ' needs a SET placeholder and a parameter here at the matching position, and an original
        ' pair further down if it also gets a WHERE term.
        updateCommand.Parameters.Add(New OleDbParameter("NU_CANTIDAD_1", OleDbType.[Integer], 0, "NU_CANTIDAD_1"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_CANTIDAD_2", OleDbType.[Integer], 0, "NU_CANTIDAD_2"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_CANTIDAD_3", OleDbType.[Integer], 0, "NU_CANTIDAD_3"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_CANTIDAD_4", OleDbType.[Integer], 0, "NU_CANTIDAD_4"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_CANTIDAD_5", OleDbType.[Integer], 0, "NU_CANTIDAD_5"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_CANTIDAD_6", OleDbType.[Integer], 0, "NU_CANTIDAD_6"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_CANTIDAD_TER", OleDbType.[Integer], 0, "NU_CANTIDAD_TER"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_VALOR_1", OleDbType.[Double], 0, "NU_VALOR_1"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_VALOR_2", OleDbType.[Double], 0, "NU_VALOR_2"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_VALOR_3", OleDbType.[Double], 0, "NU_VALOR_3"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_VALOR_4", OleDbType.[Double], 0, "NU_VALOR_4"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_VALOR_5", OleDbType.[Double], 0, "NU_VALOR_5"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_VALOR_6", OleDbType.[Double], 0, "NU_VALOR_6"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_VALOR_TER", OleDbType.[Double], 0, "NU_VALOR_TER"))
        ' TX_UNIDAD_MEDIDA closes the SET list as the twentieth parameter. The next parameter
        ' fills the first WHERE placeholder, (C_MATERIA = ?).
        updateCommand.Parameters.Add(New OleDbParameter("TX_UNIDAD_MEDIDA", OleDbType.VarWChar, 40, "TX_UNIDAD_MEDIDA"))
        ' From here on, every parameter reads DataRowVersion.Original, which is the value loaded
        ' from the database and not the edited one.
        updateCommand.Parameters.Add(New OleDbParameter("Original_C_MATERIA", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_MATERIA", DataRowVersion.Original, Nothing))
        ' The ten-argument constructor takes name, type, size, direction, isNullable, precision,
        ' scale, source column, source version and value. The value is Nothing because the adapter
        ' sets it from the row each time it runs the command. isNullable, precision and scale are
        ' metadata here and do not change the value sent.
        updateCommand.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        ' C_MATERIA, ID_SOLICITUD, LG_ECOLOGICO and LG_IC01_IC02 each have one plain "col = ?"
        ' test with no IS NULL branch. All four originals must hold values for a row to match.
        ' With a null in any of them the test is never true, zero rows are affected, and the
        ' adapter reports a concurrency violation for that row.
        updateCommand.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", DataRowVersion.Original, Nothing))
        ' Original_LG_IC01_IC02 fills the fourth WHERE placeholder. The 32 parameters after it
        ' form 16 pairs, one pair for each remaining column.
        updateCommand.Parameters.Add(New OleDbParameter("Original_LG_IC01_IC02", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_IC01_IC02", DataRowVersion.Original, Nothing))
        ' Each remaining column needs two placeholders because "col = ?" is never true when the
        ' original value is null. The second copy feeds "? IS NULL AND col IS NULL". Example: a
        ' null original NU_VALOR_1 yields "NU_VALOR_1 = NULL OR NULL IS NULL AND NU_VALOR_1 IS
        ' NULL", which holds only where the column is null. AND binds tighter than OR, and the
        ' outer parentheses keep each pair separate from the rest of the clause.
        updateCommand.Parameters.Add(New OleDbParameter("Original_DS_DESC_COMERCIAL", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_DESC_COMERCIAL", DataRowVersion.Original, Nothing))
        ' The "1" suffix only keeps the names distinct. Both copies read the same source column
        ' and version, and they must stay adjacent in this order.
        updateCommand.Parameters.Add(New OleDbParameter("Original_DS_DESC_COMERCIAL1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_DESC_COMERCIAL", DataRowVersion.Original, Nothing))
        ' The "1" suffix is appended to the whole name. Original_NU_CANTIDAD_11 below is therefore
        ' the second copy of NU_CANTIDAD_1, not a column numbered 11, and Original_NU_VALOR_11 and
        ' Original_NU_VALOR_61 copy NU_VALOR_1 and NU_VALOR_6.
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_1", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_1", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_11", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_1", DataRowVersion.Original, Nothing))
        ' Example with a non-null original: NU_CANTIDAD_2 = 5 gives "NU_CANTIDAD_2 = 5 OR 5 IS
        ' NULL AND NU_CANTIDAD_2 IS NULL". The second half is false, so the row matches only while
        ' the column still holds 5.
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_2", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_2", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_21", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_2", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_3", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_3", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_31", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_3", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_4", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_4", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_41", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_4", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_5", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_5", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_51", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_5", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_6", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_6", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_61", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_6", DataRowVersion.Original, Nothing))
        ' NU_CANTIDAD_TER's pair closes the quantity terms. The pairs for NU_VALOR_1 to
        ' NU_VALOR_TER follow in the same column order as the WHERE text.
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_TER", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_TER", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_TER1", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_TER", DataRowVersion.Original, Nothing))
        ' Original values are what the row held when it was loaded or last accepted. After a
        ' successful Update, the adapter accepts each row's changes by default, so the next Update
        ' compares against the values just written, not those from the first Fill.
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_1", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_1", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_11", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_1", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_2", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_2", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_21", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_2", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_3", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_3", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_31", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_3", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_4", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_4", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_41", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_4", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_5", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_5", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_51", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_5", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_6", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_6", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_61", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_6", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_TER", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_TER", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_TER1", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_TER", DataRowVersion.Original, Nothing))
        ' TX_UNIDAD_MEDIDA's pair ends the WHERE clause. With it, the update holds 20 current and
        ' 36 original parameters, matching its 56 placeholders.
        updateCommand.Parameters.Add(New OleDbParameter("Original_TX_UNIDAD_MEDIDA", OleDbType.VarWChar, 40, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_UNIDAD_MEDIDA", DataRowVersion.Original, Nothing))
        ' This is the final "?" of the update text. An extra or missing Add anywhere before it
        ' shifts every later value onto the wrong placeholder.
        updateCommand.Parameters.Add(New OleDbParameter("Original_TX_UNIDAD_MEDIDA1", OleDbType.VarWChar, 40, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_UNIDAD_MEDIDA", DataRowVersion.Original, Nothing))
        ' This uses the same WHERE clause as the update and the same 36 original-value parameters
        ' in the same order. A line changed or removed since it was read makes the delete affect
        ' zero rows and raise the same concurrency violation.
        deleteCommand.CommandText = "DELETE FROM PATCD_MODELOS_IC WHERE (C_MATERIA = ?) AND (ID_SOLICITUD = ?) AND (LG_ECOLOGICO = ?) AND (LG_IC01_IC02 = ?) AND (DS_DESC_COMERCIAL = ? OR ? IS NULL AND DS_DESC_COMERCIAL IS NULL) AND (NU_CANTIDAD_1 = ? OR ? IS NULL AND NU_CANTIDAD_1 IS NULL) AND (NU_CANTIDAD_2 = ? OR ? IS NULL AND NU_CANTIDAD_2 IS NULL) AND (NU_CANTIDAD_3 = ? OR ? IS NULL AND NU_CANTIDAD_3 IS NULL) AND (NU_CANTIDAD_4 = ? OR ? IS NULL AND NU_CANTIDAD_4 IS NULL) AND (NU_CANTIDAD_5 = ? OR ? IS NULL AND NU_CANTIDAD_5 IS NULL) AND (NU_CANTIDAD_6 = ? OR ? IS NULL AND NU_CANTIDAD_6 IS NULL) AND (NU_CANTIDAD_TER = ? OR ? IS NULL AND NU_CANTIDAD_TER IS NULL) AND (NU_VALOR_1 = ? OR ? IS NULL AND NU_VALOR_1 IS NULL) AND (NU_VALOR_2 = ? OR ? IS NULL AND NU_VALOR_2 IS NULL) AND (NU_VALOR_3 = ? OR ? IS NULL AND NU_VALOR_3 IS NULL) AND (NU_VALOR_4 = ? OR ? IS NULL AND NU_VALOR_4 IS NULL) AND (NU_VALOR_5 = ? OR ? IS NULL AND NU_VALOR_5 IS NULL) AND (NU_VALOR_6 = ? OR ? IS NULL AND NU_VALOR_6 IS NULL) AND (NU_VALOR_TER = ? OR ? IS NULL AND NU_VALOR_TER IS NULL) AND (TX_UNIDAD_MEDIDA = ? OR ? IS NULL AND TX_UNIDAD_MEDIDA IS NULL)"
        ' The delete runs for each row whose RowState is Deleted, and it shares Me.conn with the
        ' other three commands.
        deleteCommand.Connection = Me.conn
        ' Only original values are bound here, because a deleted DataRow has no current version to
        ' read.
        deleteCommand.Parameters.Add(New OleDbParameter("Original_C_MATERIA", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_MATERIA", DataRowVersion.Original, Nothing))
        ' These repeat the update's original-value parameters with the same names, types, sizes
        ' and order. Each command builds its own copy, so a change to the WHERE text or to one of
        ' these parameters has to be made in both commands.
        deleteCommand.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICO", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_LG_IC01_IC02", OleDbType.SmallInt, 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_IC01_IC02", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_DS_DESC_COMERCIAL", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_DESC_COMERCIAL", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_DS_DESC_COMERCIAL1", OleDbType.VarWChar, 150, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "DS_DESC_COMERCIAL", DataRowVersion.Original, Nothing))
        ' Original_NU_CANTIDAD_1 and Original_NU_CANTIDAD_11 fill the first and second "?" of the
        ' NU_CANTIDAD_1 term. Moving a pair to another column's position would compare each column
        ' against the other column's value.
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_1", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_1", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_11", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_1", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_2", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_2", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_21", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_2", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_3", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_3", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_31", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_3", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_4", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_4", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_41", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_4", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_5", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_5", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_51", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_5", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_6", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_6", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_61", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_6", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_TER", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_TER", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_CANTIDAD_TER1", OleDbType.[Integer], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_CANTIDAD_TER", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_1", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_1", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_11", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_1", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_2", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_2", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_21", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_2", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_3", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_3", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_31", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_3", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_4", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_4", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_41", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_4", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_5", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_5", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_51", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_5", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_6", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_6", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_61", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_6", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_TER", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_TER", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_VALOR_TER1", OleDbType.[Double], 0, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VALOR_TER", DataRowVersion.Original, Nothing))
        ' TX_UNIDAD_MEDIDA's pair is last, making 36 parameters for 36 placeholders. The delete
        ' has no SET part, so its first parameter fills (C_MATERIA = ?) directly.
        deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_UNIDAD_MEDIDA", OleDbType.VarWChar, 40, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_UNIDAD_MEDIDA", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_TX_UNIDAD_MEDIDA1", OleDbType.VarWChar, 40, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_UNIDAD_MEDIDA", DataRowVersion.Original, Nothing))

        ' DataAdapter.Update runs InsertCommand, UpdateCommand or DeleteCommand for each row
        ' according to its RowState. Fill uses only SelectCommand.
        adapter.DeleteCommand = deleteCommand
        ' Each command keeps its own Parameters collection, and none is shared between commands.
        ' Editing one command's parameters does not affect the others.
        adapter.InsertCommand = insertCommand
        ' SelectCommand carries the idSolicitud, eco and ic01 values bound above. Every Fill on
        ' this adapter uses them, and different values need a new adapter from this method.
        adapter.SelectCommand = selectCommand
        adapter.UpdateCommand = updateCommand

        ' The caller receives the adapter with all four commands attached. The commands hold
        ' Me.conn, which this method neither opens, closes nor disposes.
        Return adapter

    End Function

#End Region


End Class
