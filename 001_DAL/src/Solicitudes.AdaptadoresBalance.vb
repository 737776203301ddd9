' Builds the OleDb adapters and commands that read and write one application's rows in
' PATCR_BALANCES_CUENTA, read heading layouts for a model and template, and delete one
' application's rows from four tables. Each Get function creates a fresh adapter whose commands
' all use the class connection field conn. Only GetAdapterBalance gets insert, update and delete
' commands, and those, like the delete command in BorrarAnexoComercial, are first passed to
' AsignarTransaccion. Parameters are positional, so each method adds them in the same order as
' their placeholders appear in the SQL text. The balance and structure queries share one ordering
' rule that sorts headings descending for models 3.1.2, 3.1.3 and 3.1.5.
Imports System.Data.OleDb
Imports BOL

Partial Public Class Solicitudes
    ''' <summary>
    ''' Returns an adapter over PATCR_BALANCES_CUENTA for one application, optionally narrowed to a
    ''' model and a template, with write commands so the caller can Fill a table and later push
    ''' changes back through adapter.Update. An empty or Nothing modelo (VB compares Nothing equal
    ''' to "") drops the model filter, and a cd_plantilla of zero or below, including the default,
    ''' drops the template filter.
    ''' </summary>
    Private Function GetAdapterBalance(ByVal idSolicitud As Integer, ByVal modelo As String, _
                   Optional ByVal cd_plantilla As Integer = 0) As OleDbDataAdapter

        Dim adapter As New OleDbDataAdapter
        Dim command As OleDbCommand = New OleDbCommand
        Dim insertCommand As OleDbCommand = New OleDbCommand
        Dim updateCommand As OleDbCommand = New OleDbCommand
        Dim deleteCommand As OleDbCommand = New OleDbCommand

        ' Only the three write commands are handed to AsignarTransaccion; the select command is
        ' not passed.
        AsignarTransaccion(insertCommand, updateCommand, deleteCommand)

        ' The optional conditions here use the same tests as the parameter block below; OleDb
        ' binds parameters by position, so keeping the two in step keeps each value aligned with
        ' its placeholder.
        command.CommandText = "SELECT CD_EPIGRAFE, CD_MODELO, CD_PLANTILLA, ID_SOLICITUD, LG_ACTIVO, NU_AGNO_1A, NU_AGNO_1D, NU_AGNO_2A, NU_AGNO_2D, NU_AGNO_3A, NU_AGNO_3D, NU_AGNO_4D, NU_AGNO_5D FROM PATCR_BALANCES_CUENTA" & vbCr & _
                              " WHERE ID_SOLICITUD=IDSOLICITUD" & vbCr
        If modelo <> "" Then
            command.CommandText += " AND CD_MODELO=MODELO" & vbCr
        End If
        ' Not (cd_plantilla <= 0) holds only for positive values, e.g. 2 adds the filter while 0
        ' and -1 do not.
        If Not (cd_plantilla <= 0) Then
            command.CommandText += " AND CD_PLANTILLA=PLANTILLA" & vbCr
        End If

        ' Active rows come first (LG_ACTIVO DESC), then headings in ascending code order unless
        ' the model rule below reverses that.
        command.CommandText += " ORDER BY LG_ACTIVO DESC, CD_EPIGRAFE"

        ' The appended DESC applies only to CD_EPIGRAFE, the last ORDER BY term, e.g. modelo
        ' "3.1.3" ends the text with "CD_EPIGRAFE  DESC"; any other model, including "", keeps
        ' headings ascending while active rows still come first.
        If modelo = "3.1.2" Or modelo = "3.1.3" Or modelo = "3.1.5" Then
            command.CommandText += "  DESC"
        End If

        ' The adapter opens a closed connection for Fill or Update and closes it again afterwards.
        command.Connection = conn
        ' Added in the same order as the conditions they fill: application id always, then model
        ' and template only when their filters were appended.
        command.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitud))
        If modelo <> "" Then
            command.Parameters.Add(New OleDbParameter("MODELO", modelo))
        End If
        If Not (cd_plantilla <= 0) Then
            command.Parameters.Add(New OleDbParameter("PLANTILLA", cd_plantilla))
        End If

        ' Thirteen positional placeholders, one per column in the listed order; each parameter
        ' below names its source column so the adapter copies the value from each added row.
        insertCommand.CommandText = "INSERT INTO PATCR_BALANCES_CUENTA(CD_EPIGRAFE, CD_MODELO, CD_PLANTILLA, ID_SOLICITUD, LG_ACTIVO, NU_AGNO_1A, NU_AGNO_1D, NU_AGNO_2A, NU_AGNO_2D, NU_AGNO_3A, NU_AGNO_3D, NU_AGNO_4D, " & _
                                    "NU_AGNO_5D) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        insertCommand.Connection = conn
        ' String columns carry a size (10 and 6); numeric ones pass 0 because their type fixes the
        ' width.
        insertCommand.Parameters.Add(New OleDbParameter("CD_EPIGRAFE", OleDbType.VarWChar, 10, "CD_EPIGRAFE"))
        insertCommand.Parameters.Add(New OleDbParameter("CD_MODELO", OleDbType.VarWChar, 6, "CD_MODELO"))
        insertCommand.Parameters.Add(New OleDbParameter("CD_PLANTILLA", OleDbType.SmallInt, 0, "CD_PLANTILLA"))
        insertCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        insertCommand.Parameters.Add(New OleDbParameter("LG_ACTIVO", OleDbType.SmallInt, 0, "LG_ACTIVO"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_AGNO_1A", OleDbType.Double, 0, "NU_AGNO_1A"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_AGNO_1D", OleDbType.Double, 0, "NU_AGNO_1D"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_AGNO_2A", OleDbType.Double, 0, "NU_AGNO_2A"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_AGNO_2D", OleDbType.Double, 0, "NU_AGNO_2D"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_AGNO_3A", OleDbType.Double, 0, "NU_AGNO_3A"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_AGNO_3D", OleDbType.Double, 0, "NU_AGNO_3D"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_AGNO_4D", OleDbType.Double, 0, "NU_AGNO_4D"))
        insertCommand.Parameters.Add(New OleDbParameter("NU_AGNO_5D", OleDbType.Double, 0, "NU_AGNO_5D"))

        ' Optimistic concurrency: SET takes the row's current values while WHERE requires every
        ' column to still hold its original value, so an update finds no row if the row was
        ' changed or removed since the fill, and DataAdapter.Update then raises
        ' DBConcurrencyException. Because AND binds tighter than OR, each numeric test reads col =
        ' ? OR (? IS NULL AND col IS NULL), letting an originally NULL value match a NULL column
        ' where plain = would not.
        updateCommand.CommandText = "UPDATE PATCR_BALANCES_CUENTA SET CD_EPIGRAFE = ?, CD_MODELO = ?, CD_PLANTILLA = ?, ID_SOLICITUD = ?, LG_ACTIVO = ?, NU_AGNO_1A = ?, " & _
                                    "NU_AGNO_1D = ?, NU_AGNO_2A = ?, NU_AGNO_2D = ?, NU_AGNO_3A = ?, NU_AGNO_3D = ?, NU_AGNO_4D = ?, NU_AGNO_5D = ? WHERE (CD_EPIGRAFE = ?) AND " & _
                                    "(CD_MODELO = ?) AND (CD_PLANTILLA = ?) AND (ID_SOLICITUD = ?) AND (LG_ACTIVO = ?) AND (NU_AGNO_1A = ? OR ? IS NULL AND NU_AGNO_1A IS NULL) " & _
                                    "AND (NU_AGNO_1D = ? OR ? IS NULL AND NU_AGNO_1D IS NULL) AND (NU_AGNO_2A = ? OR ? IS NULL AND NU_AGNO_2A IS NULL) AND (NU_AGNO_2D = ? OR ? " & _
                                    "IS NULL AND NU_AGNO_2D IS NULL) AND (NU_AGNO_3A = ? OR ? IS NULL AND NU_AGNO_3A IS NULL) AND (NU_AGNO_3D = ? OR ? IS NULL AND NU_AGNO_3D IS " & _
                                    "NULL) AND (NU_AGNO_4D = ? OR ? IS NULL AND NU_AGNO_4D IS NULL) AND (NU_AGNO_5D = ? OR ? IS NULL AND NU_AGNO_5D IS NULL)"
        updateCommand.Connection = conn
        ' These 13 parameters fill the SET list from the row's current values, in the column order
        ' of the SET clause.
        updateCommand.Parameters.Add(New OleDbParameter("CD_EPIGRAFE", OleDbType.VarWChar, 10, "CD_EPIGRAFE"))
        updateCommand.Parameters.Add(New OleDbParameter("CD_MODELO", OleDbType.VarWChar, 6, "CD_MODELO"))
        updateCommand.Parameters.Add(New OleDbParameter("CD_PLANTILLA", OleDbType.SmallInt, 0, "CD_PLANTILLA"))
        updateCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        updateCommand.Parameters.Add(New OleDbParameter("LG_ACTIVO", OleDbType.SmallInt, 0, "LG_ACTIVO"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_AGNO_1A", OleDbType.Double, 0, "NU_AGNO_1A"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_AGNO_1D", OleDbType.Double, 0, "NU_AGNO_1D"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_AGNO_2A", OleDbType.Double, 0, "NU_AGNO_2A"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_AGNO_2D", OleDbType.Double, 0, "NU_AGNO_2D"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_AGNO_3A", OleDbType.Double, 0, "NU_AGNO_3A"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_AGNO_3D", OleDbType.Double, 0, "NU_AGNO_3D"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_AGNO_4D", OleDbType.Double, 0, "NU_AGNO_4D"))
        updateCommand.Parameters.Add(New OleDbParameter("NU_AGNO_5D", OleDbType.Double, 0, "NU_AGNO_5D"))
        ' The WHERE parameters read DataRowVersion.Original. The first five columns appear once
        ' and each of the eight numeric columns appears twice (the plain name and the name ending
        ' in 1), both reading the same source column, so 13 + 5 + 16 = 34 parameters match the 34
        ' placeholders.
        updateCommand.Parameters.Add(New OleDbParameter("Original_CD_EPIGRAFE", OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_CD_MODELO", OleDbType.VarWChar, 6, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MODELO", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_CD_PLANTILLA", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PLANTILLA", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_LG_ACTIVO", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ACTIVO", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_1A", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_1A", System.Data.DataRowVersion.Original, Nothing))
        ' Same original value as the previous parameter, feeding the ? IS NULL test; e.g. an
        ' original NU_AGNO_1A of NULL makes NU_AGNO_1A = ? unknown but ? IS NULL AND NU_AGNO_1A IS
        ' NULL true, so the row still matches.
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_1A1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_1A", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_1D", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_1D", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_1D1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_1D", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_2A", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_2A", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_2A1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_2A", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_2D", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_2D", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_2D1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_2D", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_3A", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_3A", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_3A1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_3A", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_3D", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_3D", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_3D1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_3D", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_4D", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_4D", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_4D1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_4D", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_5D", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_5D", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_5D1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_5D", System.Data.DataRowVersion.Original, Nothing))


        ' Uses the same all-column WHERE as the update, so a row is deleted only if the database
        ' still holds the values it was read with; otherwise no row is affected and the adapter
        ' reports a concurrency error.
        deleteCommand.CommandText = "DELETE FROM PATCR_BALANCES_CUENTA WHERE (CD_EPIGRAFE = ?) AND (CD_MODELO = ?) AND (CD_PLANTILLA = ?) AND (ID_SOLICITUD = ?) AND (LG_ACTIVO = ?) " & _
                                    "AND (NU_AGNO_1A = ? OR ? IS NULL AND NU_AGNO_1A IS NULL) AND (NU_AGNO_1D = ? OR ? IS NULL AND NU_AGNO_1D IS NULL) AND (NU_AGNO_2A = ? OR ? " & _
                                    "IS NULL AND NU_AGNO_2A IS NULL) AND (NU_AGNO_2D = ? OR ? IS NULL AND NU_AGNO_2D IS NULL) AND (NU_AGNO_3A = ? OR ? IS NULL AND NU_AGNO_3A IS NULL) " & _
                                    "AND (NU_AGNO_3D = ? OR ? IS NULL AND NU_AGNO_3D IS NULL) AND (NU_AGNO_4D = ? OR ? IS NULL AND NU_AGNO_4D IS NULL) AND (NU_AGNO_5D = ? OR ? " & _
                                    "IS NULL AND NU_AGNO_5D IS NULL)"
        deleteCommand.Connection = conn
        ' All 21 parameters read original values, in the order of the WHERE placeholders, because
        ' a deleted row has no current version.
        deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_EPIGRAFE", OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_MODELO", OleDbType.VarWChar, 6, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_MODELO", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_CD_PLANTILLA", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_PLANTILLA", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_LG_ACTIVO", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ACTIVO", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_1A", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_1A", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_1A1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_1A", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_1D", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_1D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_1D1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_1D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_2A", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_2A", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_2A1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_2A", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_2D", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_2D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_2D1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_2D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_3A", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_3A", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_3A1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_3A", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_3D", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_3D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_3D1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_3D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_4D", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_4D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_4D1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_4D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_5D", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_5D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_NU_AGNO_5D1", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AGNO_5D", System.Data.DataRowVersion.Original, Nothing))

        ' With all four commands set, adapter.Update inserts, updates or deletes each changed row
        ' according to its RowState.
        adapter.DeleteCommand = deleteCommand
        adapter.InsertCommand = insertCommand
        adapter.SelectCommand = command
        adapter.UpdateCommand = updateCommand

        Return adapter

    End Function
    ''' <summary>
    ''' Read-only adapter that joins headings to their template (matched on both model and template
    ''' code) and the template to its model, returning the heading layout for one model and
    ''' template. Unlike GetAdapterBalance, both filters are always applied, so plantilla 0 selects
    ''' rows with template code 0 instead of all templates; no write commands are set, so this
    ''' adapter serves only Fill.
    ''' </summary>
    Private Function GetAdapterBalanceEstructura(ByVal modelo As String, ByVal plantilla As Integer) As OleDbDataAdapter

        Dim adapter As New OleDbDataAdapter
        Dim command As OleDbCommand = New OleDbCommand

        command.CommandText = "SELECT PATCD_MODELOS_BALANCE.CD_MODELO, PATCD_MODELOS_BALANCE.DS_MODELO, PATCD_PLANTILLAS_BALANCE.CD_PLANTILLA, PATCD_PLANTILLAS_BALANCE.DS_PLANTILLA, PATCD_EPIGRAFES_BALANCE.CD_EPIGRAFE, PATCD_EPIGRAFES_BALANCE.DS_EPIGRAFE, PATCD_EPIGRAFES_BALANCE.TX_CUENTAS, PATCD_EPIGRAFES_BALANCE.NU_NIVEL, PATCD_EPIGRAFES_BALANCE.LG_ACTIVO FROM ((PATCD_EPIGRAFES_BALANCE INNER JOIN PATCD_PLANTILLAS_BALANCE ON PATCD_EPIGRAFES_BALANCE." & _
                            "CD_MODELO = PATCD_PLANTILLAS_BALANCE.CD_MODELO AND PATCD_EPIGRAFES_BALANCE.CD_PLANTILLA = PATCD_PLANTILLAS_BALANCE.CD_PLANTILLA) INNER JOIN PATCD_MODELOS_BALANCE ON " & _
                            "PATCD_PLANTILLAS_BALANCE.CD_MODELO = PATCD_MODELOS_BALANCE.CD_MODELO) WHERE PATCD_MODELOS_BALANCE.CD_MODELO=MODELO AND PATCD_PLANTILLAS_BALANCE.CD_PLANTILLA=PLANTILLA"

        ' Same ordering as GetAdapterBalance: active side first, then heading code, reversed for
        ' the three models below.
        command.CommandText += " ORDER BY PATCD_EPIGRAFES_BALANCE.LG_ACTIVO DESC, PATCD_EPIGRAFES_BALANCE.CD_EPIGRAFE"

        If modelo = "3.1.2" Or modelo = "3.1.3" Or modelo = "3.1.5" Then
            command.CommandText += " DESC"
        End If

        command.Connection = conn
        ' MODELO and PLANTILLA appear in that order in the WHERE clause, matching the positional
        ' binding.
        command.Parameters.Add(New OleDbParameter("MODELO", modelo))
        command.Parameters.Add(New OleDbParameter("PLANTILLA", plantilla))

        adapter.SelectCommand = command
        Return adapter

    End Function
    ''' <summary>
    ''' Read-only adapter over PATCD_EPIGRAFES_CALCULADO with optional model and template filters;
    ''' with modelo "" and plantilla 0 it returns every row of the table. No ORDER BY is given, so
    ''' row order is left to the database.
    ''' </summary>
    Private Function GetAdapterEpigrafeCalculado(ByVal modelo As String, ByVal plantilla As Integer) As OleDbDataAdapter

        Dim adapter As New OleDbDataAdapter
        Dim command As OleDbCommand = New OleDbCommand

        ' WHERE 1=1 is always true and lets each optional filter be appended as " AND ..." without
        ' tracking whether it is the first condition.
        command.CommandText = "SELECT CD_CODEPIGRAFE, CD_CONTADOR, CD_EPIGRAFE, CD_MODELO, CD_PLANTILLA, LG_ACTIVO FROM PATCD_EPIGRAFES_CALCULADO WHERE 1=1"
        If modelo <> "" Then
            command.CommandText += " AND CD_MODELO=?"
            command.Parameters.Add(New OleDbParameter("CD_MODELO", modelo))
        End If
        ' Any non-zero value filters, negatives included, unlike the <= 0 test in
        ' GetAdapterBalance. The integer is written into the text as a literal, e.g. plantilla 4
        ' gives "... AND CD_PLANTILLA=4", so this filter adds no parameter and only the model
        ' filter uses one.
        If plantilla <> 0 Then
            command.CommandText += " AND CD_PLANTILLA=" & plantilla
        End If

        command.Connection = conn

        adapter.SelectCommand = command
        Return adapter

    End Function

    ''' <summary>
    ''' Read-only adapter joining one application's saved balance rows to their heading definitions
    ''' (matched on active flag, heading code, template and model) to return account text, heading
    ''' description and three yearly amounts for a single model and active value.
    ''' </summary>
    Private Function GetAdapterBalanceWord(ByVal idSolicitud As Integer, ByVal modelo As String, ByVal activo As String) As OleDbDataAdapter
        Dim adapter As New OleDbDataAdapter
        Dim command As OleDbCommand = New OleDbCommand

        command.CommandText = "SELECT PATCD_EPIGRAFES_BALANCE.TX_CUENTAS, PATCD_EPIGRAFES_BALANCE.DS_EPIGRAFE, PATCR_BALANCES_CUENTA.NU_AGNO_3, PATCR_BALANCES_CUENTA.NU_AGNO_2," _
                & " PATCR_BALANCES_CUENTA.NU_AGNO_1 FROM PATCD_EPIGRAFES_BALANCE INNER JOIN PATCR_BALANCES_CUENTA ON (PATCD_EPIGRAFES_BALANCE.LG_ACTIVO = PATCR_BALANCES_CUENTA.LG_ACTIVO)" _
                & " AND (PATCD_EPIGRAFES_BALANCE.CD_EPIGRAFE = PATCR_BALANCES_CUENTA.CD_EPIGRAFE) AND (PATCD_EPIGRAFES_BALANCE.CD_PLANTILLA = PATCR_BALANCES_CUENTA.CD_PLANTILLA)" _
                & " AND (PATCD_EPIGRAFES_BALANCE.CD_MODELO = PATCR_BALANCES_CUENTA.CD_MODELO)WHERE (((PATCR_BALANCES_CUENTA.CD_MODELO)=?) AND ((PATCR_BALANCES_CUENTA.ID_SOLICITUD)=?)" _
                & " AND ((PATCR_BALANCES_CUENTA.LG_ACTIVO)=?))"

        command.Connection = conn
        ' The parameter names play no part in binding; only their order matters, and it matches
        ' the three ? placeholders: model, application id, active flag.
        command.Parameters.Add(New OleDbParameter("PATCD_PLANTILLAS_BALANCE.CD_MODELO", modelo))
        command.Parameters.Add(New OleDbParameter("PATCR_BALANCES_CUENTA.ID_SOLICITUD", idSolicitud))
        command.Parameters.Add(New OleDbParameter("PATCR_BALANCES_CUENTA.LG_ACTIVO", activo))

        ' The ORDER BY can be appended after the parameters were added because it contains no
        ' placeholders.
        command.CommandText += " ORDER BY PATCR_BALANCES_CUENTA.LG_ACTIVO DESC, PATCR_BALANCES_CUENTA.CD_EPIGRAFE"

        ' Models 3.1.2, 3.1.3 and 3.1.5 sort descending here, the same as the other balance
        ' queries.
        If modelo = "3.1.2" Or modelo = "3.1.3" Or modelo = "3.1.5" Then
            command.CommandText += "  DESC"
        End If
        adapter.SelectCommand = command
        Return adapter

    End Function

    ''' <summary>
    ''' Deletes, in order, the rows matching one application id and LG_ECOLOGICO value from four
    ''' tables, returning True once all four statements have run. A statement affecting zero rows
    ''' still counts as success; the method returns False and skips the remaining tables only when
    ''' ExecuteNonQuery reports a negative count. Exceptions are not caught, so a failure on a later
    ''' table reaches the caller after the earlier deletes have already run.
    ''' </summary>
    Public Function BorrarAnexoComercial(ByVal idSolicitud As Integer, ByVal eco As Decimal) As Boolean

        Dim deleteCommand As OleDbCommand = New OleDbCommand

        ' The single command passed here is reused for all four deletes, so whatever
        ' AsignarTransaccion sets on it applies to each of them.
        AsignarTransaccion(deleteCommand)

        ' piden que en este punto se borre también los anexos de imagen corporativa ya que no quieren
        ' que se de de baja un informe comercial en BRABEZO desde aquí y que quede en BBDD imagen corporativa
        deleteCommand.CommandText = "DELETE * FROM PATCD_INFO_COMERCIAL WHERE (ID_SOLICITUD = ?) AND (LG_ECOLOGICO = ?)"

        deleteCommand.Connection = conn
        ' Both parameters are added once and reused by every following statement, which works
        ' because each DELETE has the same two placeholders in the same order; a statement with a
        ' different placeholder list would need the parameters rebuilt.
        deleteCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitud))
        deleteCommand.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", eco))
        If (deleteCommand.ExecuteNonQuery() < 0) Then
            Return False
        End If

        ' Changing only CommandText keeps the connection, parameters and transaction setup from
        ' the first delete.
        deleteCommand.CommandText = "DELETE * FROM PATCD_MODELOS_IC WHERE (ID_SOLICITUD = ?) AND (LG_ECOLOGICO = ?)"
        If (deleteCommand.ExecuteNonQuery() < 0) Then
            Return False
        End If

        deleteCommand.CommandText = "DELETE * FROM PATCD_MODELOS_IC03 WHERE (ID_SOLICITUD = ?) AND (LG_ECOLOGICO = ?)"
        If (deleteCommand.ExecuteNonQuery() < 0) Then
            Return False
        End If
        ' Last table; reaching Return True below means none of the four counts was negative.
        deleteCommand.CommandText = "DELETE * FROM PATCD_ARTICULO_14 WHERE (ID_SOLICITUD = ?) AND (LG_ECOLOGICO = ?)"
        If (deleteCommand.ExecuteNonQuery() < 0) Then
            Return False
        End If


        Return True
    End Function

End Class
