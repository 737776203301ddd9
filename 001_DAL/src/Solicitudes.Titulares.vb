' Builds OleDb data adapters that read and write rows tied to one request id, and wraps them in
' load and save calls. The Titulares and Distribucion Anual regions pair each Obtener method with
' a Guardar method. Obtener gets an adapter from its builder, fills the dataset's first table
' through the select command and returns the dataset. Guardar rebuilds the same adapter and sends
' the dataset's pending row changes back through its insert, update and delete commands. Every
' command runs on the class-level connection conn, and failures during a save are shown in a
' message box and returned as False instead of being rethrown.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports BOL

Partial Public Class Solicitudes

#Region "Info General"
    ''' <summary>
    ''' Builds the adapter for the PATCD_INFO_GENERAL table. Its select command is bound to one
    ''' idSolicitud when the adapter is built. The insert command writes new rows. The update and
    ''' delete commands locate each row by the values it had when it was loaded.
    ''' </summary>
    Private Function GetAdapterInfoGeneral(ByVal idSolicitud As Integer) As OleDbDataAdapter

        Dim adapter As New OleDbDataAdapter()

        Dim selectCmd As New OleDbCommand
        Dim insertCmd As New OleDbCommand
        Dim updateCmd As New OleDbCommand
        Dim deleteCmd As New OleDbCommand

        ' Only the three write commands are passed to AsignarTransaccion here. GetAdapterTitulares
        ' also passes its select command, so the two builders treat reads differently.
        AsignarTransaccion(insertCmd, updateCmd, deleteCmd)

        ' OleDb placeholders are positional, so the single ? is matched to the one parameter added
        ' below. The query returns only the rows whose ID_SOLICITUD equals the id given to this
        ' builder.
        selectCmd.CommandText = "SELECT C_FORMA_JURIDICA, CD_CNAE, CD_CRAE, FH_COMIENZO_INVERSION, FH_FIN_INVERSION, ID_SOLICITUD, NU_AFILIADOS, TX_DESC_INVERSION, TX_LOC_GEOGRAFICA FROM PATCD_INFO_GENERAL WHERE (ID_SOLICITUD = ?)"
        selectCmd.Connection = conn
        ' The id's value is stored in the parameter when the adapter is built, so this adapter can
        ' only ever select rows for that one request.
        selectCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_SOLICITUD", idSolicitud))

        ' Each ? takes the value of the next parameter in the order they are added. Each parameter
        ' reads the current value of its source column in the row being inserted. ID_SOLICITUD
        ' therefore comes from the row itself, not from the idSolicitud argument.
        insertCmd.CommandText = "INSERT INTO PATCD_INFO_GENERAL(C_FORMA_JURIDICA, CD_CNAE, CD_CRAE, FH_COMIENZO_INVERSION, FH_FIN_INVERSION, ID_SOLICITUD, NU_AFILIADOS, TX_DESC_INVERSION, TX_LOC_GEOGRAFICA) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)"
        insertCmd.Connection = conn
        ' For these variable-length text parameters, the size argument is the declared maximum
        ' length: 1, 5, 4 and 160 characters for the four text columns.
        insertCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("C_FORMA_JURIDICA", System.Data.OleDb.OleDbType.VarWChar, 1, "C_FORMA_JURIDICA"))
        insertCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_CNAE", System.Data.OleDb.OleDbType.VarWChar, 5, "CD_CNAE"))
        insertCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_CRAE", System.Data.OleDb.OleDbType.VarWChar, 4, "CD_CRAE"))
        insertCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("FH_COMIENZO_INVERSION", System.Data.OleDb.OleDbType.DBDate, 0, "FH_COMIENZO_INVERSION"))
        insertCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("FH_FIN_INVERSION", System.Data.OleDb.OleDbType.DBDate, 0, "FH_FIN_INVERSION"))
        insertCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_SOLICITUD", System.Data.OleDb.OleDbType.[Integer], 0, "ID_SOLICITUD"))
        insertCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_AFILIADOS", System.Data.OleDb.OleDbType.[Integer], 0, "NU_AFILIADOS"))
        ' A size of 0 leaves the length to be taken from each value, so TX_DESC_INVERSION has no
        ' declared cap here.
        insertCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_DESC_INVERSION", System.Data.OleDb.OleDbType.VarWChar, 0, "TX_DESC_INVERSION"))
        insertCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_LOC_GEOGRAFICA", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_LOC_GEOGRAFICA"))

        ' This is an optimistic-concurrency update: the WHERE clause requires every compared
        ' column to still hold the row's original value. If another writer changed one of them, no
        ' row matches and the adapter reports a concurrency failure. TX_DESC_INVERSION is set but
        ' not compared, so a change made elsewhere to that column alone does not block the update.
        updateCmd.CommandText = "UPDATE PATCD_INFO_GENERAL SET C_FORMA_JURIDICA = ?, CD_CNAE = ?, CD_CRAE = ?, FH_COMIENZO_INVERSION = ?, FH_FIN_INVERSION = ?, ID_SOLICITUD = ?, NU_AFILIADOS = ?, TX_DESC_INVERSION = ?, TX_LOC_GEOGRAFICA = ? WHERE (ID_SOLICITUD = ?) AND (CD_CNAE = ? OR ? IS NULL AND CD_CNAE IS NULL) AND (CD_CRAE = ? OR ? IS NULL AND CD_CRAE IS NULL) AND (C_FORMA_JURIDICA = ? OR ? IS NULL AND C_FORMA_JURIDICA IS NULL) AND (FH_COMIENZO_INVERSION = ? OR ? IS NULL AND FH_COMIENZO_INVERSION IS NULL) AND (FH_FIN_INVERSION = ? OR ? IS NULL AND FH_FIN_INVERSION IS NULL) AND (NU_AFILIADOS = ? OR ? IS NULL AND NU_AFILIADOS IS NULL) AND (TX_LOC_GEOGRAFICA = ? OR ? IS NULL AND TX_LOC_GEOGRAFICA IS NULL)"
        updateCmd.Connection = conn
        ' The first nine parameters fill the nine SET placeholders in order, using the row's
        ' current values. Moving or removing one would shift every later value into the wrong
        ' column.
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("C_FORMA_JURIDICA", System.Data.OleDb.OleDbType.VarWChar, 1, "C_FORMA_JURIDICA"))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_CNAE", System.Data.OleDb.OleDbType.VarWChar, 5, "CD_CNAE"))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_CRAE", System.Data.OleDb.OleDbType.VarWChar, 4, "CD_CRAE"))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("FH_COMIENZO_INVERSION", System.Data.OleDb.OleDbType.DBDate, 0, "FH_COMIENZO_INVERSION"))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("FH_FIN_INVERSION", System.Data.OleDb.OleDbType.DBDate, 0, "FH_FIN_INVERSION"))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_SOLICITUD", System.Data.OleDb.OleDbType.[Integer], 0, "ID_SOLICITUD"))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_AFILIADOS", System.Data.OleDb.OleDbType.[Integer], 0, "NU_AFILIADOS"))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_DESC_INVERSION", System.Data.OleDb.OleDbType.VarWChar, 0, "TX_DESC_INVERSION"))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_LOC_GEOGRAFICA", System.Data.OleDb.OleDbType.VarWChar, 160, "TX_LOC_GEOGRAFICA"))
        ' From here on, the parameters use DataRowVersion.Original, the values the row held when
        ' it was loaded or last accepted. The total of 24 parameters (9 SET, 1 key, 14 for the
        ' seven nullable columns) must match the 24 placeholders exactly.
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_ID_SOLICITUD", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        ' Each nullable column needs two parameters holding the same original value, one for "col
        ' = ?" and one for "? IS NULL". For example, if CD_CNAE was originally null, "CD_CNAE =
        ' NULL" is never true, but "NULL IS NULL AND CD_CNAE IS NULL" matches. If it was
        ' originally a five-character code, the equality test decides.
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_CNAE", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CNAE", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_CNAE1", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CNAE", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_CRAE", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CRAE", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_CRAE1", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CRAE", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_C_FORMA_JURIDICA", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_FORMA_JURIDICA", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_C_FORMA_JURIDICA1", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_FORMA_JURIDICA", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_COMIENZO_INVERSION", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_COMIENZO_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_COMIENZO_INVERSION1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_COMIENZO_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_FIN_INVERSION", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FIN_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_FIN_INVERSION1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FIN_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_AFILIADOS", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AFILIADOS", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_AFILIADOS1", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AFILIADOS", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_LOC_GEOGRAFICA", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOC_GEOGRAFICA", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_LOC_GEOGRAFICA1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOC_GEOGRAFICA", System.Data.DataRowVersion.Original, Nothing))

        ' The delete uses the same original-value WHERE clause as the update. A row changed by
        ' someone else since loading is therefore not deleted, and the adapter raises a
        ' concurrency error instead.
        deleteCmd.CommandText = "DELETE FROM PATCD_INFO_GENERAL WHERE (ID_SOLICITUD = ?) AND (CD_CNAE = ? OR ? IS NULL AND CD_CNAE IS NULL) AND (CD_CRAE = ? OR ? IS NULL AND CD_CRAE IS NULL) AND (C_FORMA_JURIDICA = ? OR ? IS NULL AND C_FORMA_JURIDICA IS NULL) AND (FH_COMIENZO_INVERSION = ? OR ? IS NULL AND FH_COMIENZO_INVERSION IS NULL) AND (FH_FIN_INVERSION = ? OR ? IS NULL AND FH_FIN_INVERSION IS NULL) AND (NU_AFILIADOS = ? OR ? IS NULL AND NU_AFILIADOS IS NULL) AND (TX_LOC_GEOGRAFICA = ? OR ? IS NULL AND TX_LOC_GEOGRAFICA IS NULL)"
        deleteCmd.Connection = conn
        ' Fifteen original-version parameters in placeholder order: the key first, then a pair for
        ' each of the seven nullable columns.
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_ID_SOLICITUD", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_CNAE", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CNAE", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_CNAE1", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CNAE", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_CRAE", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CRAE", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_CRAE1", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CRAE", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_C_FORMA_JURIDICA", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_FORMA_JURIDICA", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_C_FORMA_JURIDICA1", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_FORMA_JURIDICA", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_COMIENZO_INVERSION", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_COMIENZO_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_COMIENZO_INVERSION1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_COMIENZO_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_FIN_INVERSION", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FIN_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FH_FIN_INVERSION1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FIN_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_AFILIADOS", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AFILIADOS", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_AFILIADOS1", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_AFILIADOS", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_LOC_GEOGRAFICA", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOC_GEOGRAFICA", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_LOC_GEOGRAFICA1", System.Data.OleDb.OleDbType.VarWChar, 160, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_LOC_GEOGRAFICA", System.Data.DataRowVersion.Original, Nothing))
        ' With all four commands attached, Update chooses insert, update or delete for each row
        ' from its RowState. Rows that are Unchanged are not sent.
        adapter.DeleteCommand = deleteCmd
        adapter.InsertCommand = insertCmd
        adapter.SelectCommand = selectCmd
        adapter.UpdateCommand = updateCmd

        Return adapter

    End Function


#End Region

#Region "Titulares"
    ''' <summary>
    ''' Returns a new dsTitulares holding the PATCD_TITULARES rows for one request, loaded through
    ''' the adapter from GetAdapterTitulares.
    ''' </summary>
    Public Function ObtenerTitulares(ByVal idSolicitud As Integer) As dsTitulares
        Dim dataset As New dsTitulares
        Dim adapter As New OleDbDataAdapter()
        adapter = GetAdapterTitulares(idSolicitud)
        ' Tables.Add() appends an empty table, but Fill targets Tables(0). That is the newly added
        ' table only if the dataset had no tables before.
        dataset.Tables.Add()
        ' Fill opens conn if it is closed and restores its state afterwards. Columns the select
        ' returns but the table lacks are added, so an empty table takes its shape from the query.
        adapter.Fill(dataset.Tables(0))

        Return dataset
    End Function

    ''' <summary>
    ''' Saves pending changes in the first table of ds to PATCD_TITULARES. Returns True only if the
    ''' adapter's Update completes without an exception.
    ''' </summary>
    Public Function GuardarTitulares(ByVal ds As dsTitulares, ByVal idSolicitud As Integer) As Boolean
        Dim resultado As Boolean = False
        Dim adapter As New OleDbDataAdapter()
        ' idSolicitud only reaches the select command, which Update does not run. Rows being
        ' inserted must already carry their own ID_SOLICITUD value.
        adapter = GetAdapterTitulares(idSolicitud)


        Try
            ' Rows are taken from the table whose name matches Tables(0). Each successfully
            ' written row is accepted, so its state becomes Unchanged. If a row affects zero
            ' records, such as a stale row under the original-value checks, the adapter throws,
            ' and later rows are not sent.
            adapter.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            ' Any exception, including a concurrency conflict or connection failure, is shown to
            ' the user here. The method then returns False. Rows written before the failure keep
            ' whatever effect AsignarTransaccion's setup gives them.
            MessageBox.Show(ex.Message)
        End Try

        Return resultado
    End Function

    ''' <summary>
    ''' Builds the adapter for PATCD_TITULARES. It follows the same pattern as
    ''' GetAdapterInfoGeneral, except the select command also goes through AsignarTransaccion, and a
    ''' row is identified by CD_TITULAR together with ID_SOLICITUD.
    ''' </summary>
    Private Function GetAdapterTitulares(ByVal idSolicitud As Integer) As OleDbDataAdapter

        Dim adapter As New OleDbDataAdapter()

        Dim selectCmd As New OleDbCommand
        Dim insertCmd As New OleDbCommand
        Dim updateCmd As New OleDbCommand
        Dim deleteCmd As New OleDbCommand

        ' The select command is passed on its own, separately from the three write commands below.
        AsignarTransaccion(selectCmd)
        AsignarTransaccion(insertCmd, updateCmd, deleteCmd)

        ' Returns every holder row for the one request id bound below. The results are not
        ' ordered.
        selectCmd.CommandText = "SELECT CD_TITULAR, ID_SOLICITUD, NU_PORCENTAJE_PARTICIPA, NU_VOTOS, TX_NOMBRE_TITULAR FROM PATCD_TITULARES WHERE (ID_SOLICITUD=?)"
        selectCmd.Connection = conn
        selectCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_SOLICITUD", idSolicitud))

        ' Five placeholders, filled in this order from the row's current values.
        ' NU_PORCENTAJE_PARTICIPA is sent as a Double and TX_NOMBRE_TITULAR with a declared length
        ' of 150.
        insertCmd.CommandText = "INSERT INTO PATCD_TITULARES(CD_TITULAR, ID_SOLICITUD, NU_PORCENTAJE_PARTICIPA, NU_VOTOS, TX_NOMBRE_TITULAR) VALUES (?, ?, ?, ?, ?)"
        insertCmd.Connection = conn
        insertCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_TITULAR", System.Data.OleDb.OleDbType.[Integer], 0, "CD_TITULAR"))
        insertCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_SOLICITUD", System.Data.OleDb.OleDbType.[Integer], 0, "ID_SOLICITUD"))
        insertCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_PORCENTAJE_PARTICIPA", System.Data.OleDb.OleDbType.[Double], 0, "NU_PORCENTAJE_PARTICIPA"))
        insertCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_VOTOS", System.Data.OleDb.OleDbType.[Integer], 0, "NU_VOTOS"))
        insertCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_NOMBRE_TITULAR", System.Data.OleDb.OleDbType.VarWChar, 150, "TX_NOMBRE_TITULAR"))

        ' CD_TITULAR and ID_SOLICITUD are compared with plain equality and no IS NULL alternative,
        ' so a row whose original key column is null will never match. The other three columns use
        ' the paired null-safe test.
        updateCmd.CommandText = "UPDATE PATCD_TITULARES SET CD_TITULAR = ?, ID_SOLICITUD = ?, NU_PORCENTAJE_PARTICIPA = ?, NU_VOTOS = ?, TX_NOMBRE_TITULAR = ? WHERE (CD_TITULAR = ?) AND (ID_SOLICITUD = ?) AND (NU_PORCENTAJE_PARTICIPA = ? OR ? IS NULL AND NU_PORCENTAJE_PARTICIPA IS NULL) AND (NU_VOTOS = ? OR ? IS NULL AND NU_VOTOS IS NULL) AND (TX_NOMBRE_TITULAR = ? OR ? IS NULL AND TX_NOMBRE_TITULAR IS NULL)"
        updateCmd.Connection = conn
        ' These five current-value parameters feed the SET list. Both key columns are included, so
        ' a changed key is written while the row is still found by its original key.
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_TITULAR", System.Data.OleDb.OleDbType.[Integer], 0, "CD_TITULAR"))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID_SOLICITUD", System.Data.OleDb.OleDbType.[Integer], 0, "ID_SOLICITUD"))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_PORCENTAJE_PARTICIPA", System.Data.OleDb.OleDbType.[Double], 0, "NU_PORCENTAJE_PARTICIPA"))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("NU_VOTOS", System.Data.OleDb.OleDbType.[Integer], 0, "NU_VOTOS"))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_NOMBRE_TITULAR", System.Data.OleDb.OleDbType.VarWChar, 150, "TX_NOMBRE_TITULAR"))
        ' Eight original-version parameters fill the WHERE placeholders: two key values, then a
        ' pair each for percentage, votes and name. With the five SET parameters that makes 13,
        ' matching the 13 placeholders.
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_TITULAR", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TITULAR", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_ID_SOLICITUD", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_PORCENTAJE_PARTICIPA", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE_PARTICIPA", System.Data.DataRowVersion.Original, Nothing))
        ' This is the second copy of the original percentage, for "? IS NULL". A Double compared
        ' with "=" matches only if the stored value is bit-for-bit equal to what was loaded.
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_PORCENTAJE_PARTICIPA1", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE_PARTICIPA", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_VOTOS", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VOTOS", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_VOTOS1", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VOTOS", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_NOMBRE_TITULAR", System.Data.OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_TITULAR", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_NOMBRE_TITULAR1", System.Data.OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_TITULAR", System.Data.DataRowVersion.Original, Nothing))

        ' The delete matches on the same original-value conditions as the update, so a holder row
        ' edited elsewhere since loading is left in place and raises a concurrency error.
        deleteCmd.CommandText = "DELETE FROM PATCD_TITULARES WHERE (CD_TITULAR = ?) AND (ID_SOLICITUD = ?) AND (NU_PORCENTAJE_PARTICIPA = ? OR ? IS NULL AND NU_PORCENTAJE_PARTICIPA IS NULL) AND (NU_VOTOS = ? OR ? IS NULL AND NU_VOTOS IS NULL) AND (TX_NOMBRE_TITULAR = ? OR ? IS NULL AND TX_NOMBRE_TITULAR IS NULL)"
        deleteCmd.Connection = conn
        ' Eight parameters in placeholder order: CD_TITULAR, ID_SOLICITUD, then the null-safe
        ' pairs for percentage, votes and name.
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_TITULAR", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TITULAR", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_ID_SOLICITUD", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_PORCENTAJE_PARTICIPA", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE_PARTICIPA", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_PORCENTAJE_PARTICIPA1", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_PORCENTAJE_PARTICIPA", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_VOTOS", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VOTOS", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NU_VOTOS1", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_VOTOS", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_NOMBRE_TITULAR", System.Data.OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_TITULAR", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_NOMBRE_TITULAR1", System.Data.OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_NOMBRE_TITULAR", System.Data.DataRowVersion.Original, Nothing))
        ' The select command is used by ObtenerTitulares. The write commands are used by
        ' GuardarTitulares through Update.
        adapter.DeleteCommand = deleteCmd
        adapter.InsertCommand = insertCmd
        adapter.SelectCommand = selectCmd
        adapter.UpdateCommand = updateCmd

        Return adapter
    End Function


#End Region

#Region "Distribucion Anual"
    ''' <summary>
    ''' Loads the annual distribution rows for one request into a new dsDistAnual. Both idSolicitud
    ''' and tipoDistr are passed to GetAdapterDistAnual, which builds the adapter used here.
    ''' </summary>
    Public Function ObtenerDistAnual(ByVal idSolicitud As Integer, ByVal tipoDistr As String) As dsDistAnual
        Dim dataset As New dsDistAnual
        Dim adapter As New OleDbDataAdapter()
        adapter = GetAdapterDistAnual(idSolicitud, tipoDistr)
        ' As in ObtenerTitulares, an empty table is appended, and Fill then loads whichever table
        ' sits at index 0.
        dataset.Tables.Add()
        adapter.Fill(dataset.Tables(0))

        Return dataset
    End Function

    ''' <summary>
    ''' Saves pending changes in the first table of ds. It uses an adapter rebuilt from the same id
    ''' and distribution type, and returns False if any exception occurs.
    ''' </summary>
    Public Function GuardarDistAnual(ByVal ds As dsDistAnual, ByVal idSolicitud As Integer, ByVal tipoDistr As String) As Boolean
        Dim resultado As Boolean = False
        Dim adapter As New OleDbDataAdapter()
        adapter = GetAdapterDistAnual(idSolicitud, tipoDistr)


        Try
            ' The commands returned by GetAdapterDistAnual are applied row by row according to
            ' RowState. The first failure stops the loop and jumps to the message box below.
            adapter.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            ' The error text is shown to the user, and resultado stays False so the caller can
            ' tell the save did not complete.
            MessageBox.Show(ex.Message)
        End Try

        Return resultado
    End Function

#End Region


End Class
