' Builds OleDb data access for one request (ID_SOLICITUD) of the Solicitudes class, every command
' running on the shared conn connection. GetAdapterArticulo14 returns a fully wired adapter for
' PATCD_ARTICULO_14 and leaves Fill or Update to the caller. BorrarAnexoTecnica deletes a
' request's rows from three tables. ObtenerInfoTecnica and GuardarInfoTecnica both get their
' adapter from GetAdapterInfoTecnica with the same id and eco filter, so a load followed by a save
' touches the same row set. Commands that write are passed through AsignarTransaccion before use;
' the select command of GetAdapterArticulo14 is not.
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class Solicitudes

#Region "P-CD Artículo 14"


    ''' <summary>
    ''' Builds the adapter for PATCD_ARTICULO_14 and returns it with all four commands set, without
    ''' opening the connection or running anything. eco narrows the select only when it is 0 or 1;
    ''' any other value, for example 2 or -1, returns every row of the request whatever its
    ''' LG_ECOLOGICO is. The insert, update and delete commands never depend on eco.
    ''' </summary>
    Private Function GetAdapterArticulo14(ByVal idSolicitud As Integer, ByVal eco As Integer) As System.Data.OleDb.OleDbDataAdapter
        Dim adapter As New System.Data.OleDb.OleDbDataAdapter
        Dim commandSelect As New System.Data.OleDb.OleDbCommand
        Dim commandInsert As New System.Data.OleDb.OleDbCommand
        Dim commandUpdate As New System.Data.OleDb.OleDbCommand
        Dim commandDelete As New System.Data.OleDb.OleDbCommand

        AsignarTransaccion(commandInsert, commandUpdate, commandDelete)

        ' OleDb binds "?" placeholders by position, not by name, so the parameters must be added
        ' in the same order as the placeholders appear in the text.
        commandSelect.CommandText = "SELECT CD_LINEA_CUADRO, ID_SOLICITUD, LG_ECOLOGICO, NU_IMPORTE1, NU_IMPORTE2, NU_IMPORTE3, TX_OBJETO_GASTO, TX_OFERENTE1, TX_OFERENTE2, TX_OFERENTE3 FROM PATCD_ARTICULO_14 WHERE (ID_SOLICITUD=?)"
        commandSelect.Connection = conn
        commandSelect.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitud))

        ' The filter is appended together with its parameter so that text and parameter list stay
        ' in step; with eco = 1 the text ends in "WHERE (ID_SOLICITUD=?) AND (LG_ECOLOGICO=?)" and
        ' carries two parameters, id first.
        If eco = 0 Or eco = 1 Then
            commandSelect.CommandText = commandSelect.CommandText + " AND (LG_ECOLOGICO=?)"
            commandSelect.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", eco))
        End If

        ' Each insert parameter names its source column, so during Update the adapter copies the
        ' current value of that column from each added row. The ten parameters must follow the
        ' order of the column list.
        commandInsert.CommandText = "INSERT INTO PATCD_ARTICULO_14(CD_LINEA_CUADRO, ID_SOLICITUD, LG_ECOLOGICO, NU_IMPORTE1, NU_IMPORTE2, NU_IMPORTE3, TX_OBJETO_GASTO, TX_OFERENTE1, TX_OFERENTE2, TX_OFERENTE3) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        commandInsert.Connection = conn
        ' Size 0 is used for the fixed-width numeric types, while the text columns are declared
        ' with a size of 150.
        commandInsert.Parameters.Add(New OleDbParameter("CD_LINEA_CUADRO", OleDbType.[Integer], 0, "CD_LINEA_CUADRO"))
        commandInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.[Integer], 0, "ID_SOLICITUD"))
        commandInsert.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        commandInsert.Parameters.Add(New OleDbParameter("NU_IMPORTE1", OleDbType.[Double], 0, "NU_IMPORTE1"))
        commandInsert.Parameters.Add(New OleDbParameter("NU_IMPORTE2", OleDbType.[Double], 0, "NU_IMPORTE2"))
        commandInsert.Parameters.Add(New OleDbParameter("NU_IMPORTE3", OleDbType.[Double], 0, "NU_IMPORTE3"))
        commandInsert.Parameters.Add(New OleDbParameter("TX_OBJETO_GASTO", OleDbType.VarWChar, 150, "TX_OBJETO_GASTO"))
        commandInsert.Parameters.Add(New OleDbParameter("TX_OFERENTE1", OleDbType.VarWChar, 150, "TX_OFERENTE1"))
        commandInsert.Parameters.Add(New OleDbParameter("TX_OFERENTE2", OleDbType.VarWChar, 150, "TX_OFERENTE2"))
        commandInsert.Parameters.Add(New OleDbParameter("TX_OFERENTE3", OleDbType.VarWChar, 150, "TX_OFERENTE3"))

        ' Optimistic concurrency: the row is only changed if it still holds the values that were
        ' loaded. Each nullable column is tested as "X = ? OR ? IS NULL AND X IS NULL", which
        ' consumes two placeholders. The total is 10 SET values, 3 key values and 7 × 2 = 14
        ' null-aware values, giving 27 parameters. If another change got there first, no row
        ' matches, and DataAdapter.Update raises a DBConcurrencyException for that row.
        commandUpdate.CommandText = "UPDATE PATCD_ARTICULO_14 SET CD_LINEA_CUADRO = ?, ID_SOLICITUD = ?, LG_ECOLOGICO = ?, NU_IMPORTE1 = ?, NU_IMPORTE2 = ?, NU_IMPORTE3 = ?, TX_OBJETO_GASTO = ?, TX_OFERENTE1 = ?, TX_OFERENTE2 = ?, TX_OFERENTE3 = ? WHERE (CD_LINEA_CUADRO = ?) AND (ID_SOLICITUD = ?) AND (LG_ECOLOGICO = ?) AND (NU_IMPORTE1 = ? OR ? IS NULL AND NU_IMPORTE1 IS NULL) AND (NU_IMPORTE2 = ? OR ? IS NULL AND NU_IMPORTE2 IS NULL) AND (NU_IMPORTE3 = ? OR ? IS NULL AND NU_IMPORTE3 IS NULL) AND (TX_OBJETO_GASTO = ? OR ? IS NULL AND TX_OBJETO_GASTO IS NULL) AND (TX_OFERENTE1 = ? OR ? IS NULL AND TX_OFERENTE1 IS NULL) AND (TX_OFERENTE2 = ? OR ? IS NULL AND TX_OFERENTE2 IS NULL) AND (TX_OFERENTE3 = ? OR ? IS NULL AND TX_OFERENTE3 IS NULL)"
        commandUpdate.Connection = conn
        ' These first ten parameters feed the SET list with the current version of each column,
        ' the values the user edited.
        commandUpdate.Parameters.Add(New OleDbParameter("CD_LINEA_CUADRO", OleDbType.[Integer], 0, "CD_LINEA_CUADRO"))
        commandUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.[Integer], 0, "ID_SOLICITUD"))
        commandUpdate.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        commandUpdate.Parameters.Add(New OleDbParameter("NU_IMPORTE1", OleDbType.[Double], 0, "NU_IMPORTE1"))
        commandUpdate.Parameters.Add(New OleDbParameter("NU_IMPORTE2", OleDbType.[Double], 0, "NU_IMPORTE2"))
        commandUpdate.Parameters.Add(New OleDbParameter("NU_IMPORTE3", OleDbType.[Double], 0, "NU_IMPORTE3"))
        commandUpdate.Parameters.Add(New OleDbParameter("TX_OBJETO_GASTO", OleDbType.VarWChar, 150, "TX_OBJETO_GASTO"))
        commandUpdate.Parameters.Add(New OleDbParameter("TX_OFERENTE1", OleDbType.VarWChar, 150, "TX_OFERENTE1"))
        commandUpdate.Parameters.Add(New OleDbParameter("TX_OFERENTE2", OleDbType.VarWChar, 150, "TX_OFERENTE2"))
        commandUpdate.Parameters.Add(New OleDbParameter("TX_OFERENTE3", OleDbType.VarWChar, 150, "TX_OFERENTE3"))
        ' From here on, parameters read DataRowVersion.Original, the value as it was when filled,
        ' so the WHERE clause can still find the row after its key columns were edited in the
        ' dataset.
        commandUpdate.Parameters.Add(New OleDbParameter("Original_CD_LINEA_CUADRO", OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_LINEA_CUADRO", System.Data.DataRowVersion.Original, Nothing))
        commandUpdate.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        commandUpdate.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICO", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", System.Data.DataRowVersion.Original, Nothing))
        commandUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE1", OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE1", System.Data.DataRowVersion.Original, Nothing))
        ' Second copy of the same original value, filling the "? IS NULL" placeholder of the pair.
        ' The name only has to be unique in the collection, and both copies come from the same
        ' column and version.
        commandUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE11", OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE1", System.Data.DataRowVersion.Original, Nothing))
        commandUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE2", OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE2", System.Data.DataRowVersion.Original, Nothing))
        commandUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE21", OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE2", System.Data.DataRowVersion.Original, Nothing))
        commandUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE3", OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE3", System.Data.DataRowVersion.Original, Nothing))
        commandUpdate.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE31", OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE3", System.Data.DataRowVersion.Original, Nothing))
        commandUpdate.Parameters.Add(New OleDbParameter("Original_TX_OBJETO_GASTO", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OBJETO_GASTO", System.Data.DataRowVersion.Original, Nothing))
        commandUpdate.Parameters.Add(New OleDbParameter("Original_TX_OBJETO_GASTO1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OBJETO_GASTO", System.Data.DataRowVersion.Original, Nothing))
        commandUpdate.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OFERENTE1", System.Data.DataRowVersion.Original, Nothing))
        commandUpdate.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE11", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OFERENTE1", System.Data.DataRowVersion.Original, Nothing))
        commandUpdate.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE2", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OFERENTE2", System.Data.DataRowVersion.Original, Nothing))
        commandUpdate.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE21", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OFERENTE2", System.Data.DataRowVersion.Original, Nothing))
        commandUpdate.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE3", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OFERENTE3", System.Data.DataRowVersion.Original, Nothing))
        commandUpdate.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE31", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OFERENTE3", System.Data.DataRowVersion.Original, Nothing))

        ' Uses the same WHERE clause as the update, so a row is deleted only when all ten of its
        ' original values still match. That takes 17 parameters, in the same order as the update's
        ' original-value parameters.
        commandDelete.CommandText = "DELETE FROM PATCD_ARTICULO_14 WHERE (CD_LINEA_CUADRO = ?) AND (ID_SOLICITUD = ?) AND (LG_ECOLOGICO = ?) AND (NU_IMPORTE1 = ? OR ? IS NULL AND NU_IMPORTE1 IS NULL) AND (NU_IMPORTE2 = ? OR ? IS NULL AND NU_IMPORTE2 IS NULL) AND (NU_IMPORTE3 = ? OR ? IS NULL AND NU_IMPORTE3 IS NULL) AND (TX_OBJETO_GASTO = ? OR ? IS NULL AND TX_OBJETO_GASTO IS NULL) AND (TX_OFERENTE1 = ? OR ? IS NULL AND TX_OFERENTE1 IS NULL) AND (TX_OFERENTE2 = ? OR ? IS NULL AND TX_OFERENTE2 IS NULL) AND (TX_OFERENTE3 = ? OR ? IS NULL AND TX_OFERENTE3 IS NULL)"
        commandDelete.Connection = conn
        ' Delete has no SET list, so every parameter reads the Original version; a deleted DataRow
        ' only exposes its original values anyway.
        commandDelete.Parameters.Add(New OleDbParameter("Original_CD_LINEA_CUADRO", OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_LINEA_CUADRO", System.Data.DataRowVersion.Original, Nothing))
        commandDelete.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        commandDelete.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICO", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", System.Data.DataRowVersion.Original, Nothing))
        commandDelete.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE1", OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE1", System.Data.DataRowVersion.Original, Nothing))
        commandDelete.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE11", OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE1", System.Data.DataRowVersion.Original, Nothing))
        commandDelete.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE2", OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE2", System.Data.DataRowVersion.Original, Nothing))
        commandDelete.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE21", OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE2", System.Data.DataRowVersion.Original, Nothing))
        commandDelete.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE3", OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE3", System.Data.DataRowVersion.Original, Nothing))
        commandDelete.Parameters.Add(New OleDbParameter("Original_NU_IMPORTE31", OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "NU_IMPORTE3", System.Data.DataRowVersion.Original, Nothing))
        commandDelete.Parameters.Add(New OleDbParameter("Original_TX_OBJETO_GASTO", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OBJETO_GASTO", System.Data.DataRowVersion.Original, Nothing))
        commandDelete.Parameters.Add(New OleDbParameter("Original_TX_OBJETO_GASTO1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OBJETO_GASTO", System.Data.DataRowVersion.Original, Nothing))
        commandDelete.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE1", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OFERENTE1", System.Data.DataRowVersion.Original, Nothing))
        commandDelete.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE11", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OFERENTE1", System.Data.DataRowVersion.Original, Nothing))
        commandDelete.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE2", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OFERENTE2", System.Data.DataRowVersion.Original, Nothing))
        commandDelete.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE21", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OFERENTE2", System.Data.DataRowVersion.Original, Nothing))
        commandDelete.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE3", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OFERENTE3", System.Data.DataRowVersion.Original, Nothing))
        commandDelete.Parameters.Add(New OleDbParameter("Original_TX_OFERENTE31", OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_OFERENTE3", System.Data.DataRowVersion.Original, Nothing))

        ' The caller decides the direction: Fill uses SelectCommand, and Update sends each row to
        ' the insert, update or delete command according to its RowState.
        adapter.DeleteCommand = commandDelete
        adapter.InsertCommand = commandInsert
        adapter.SelectCommand = commandSelect
        adapter.UpdateCommand = commandUpdate
        Return adapter

    End Function

#End Region

#Region "Borrar Anexo Técnica"

    ''' <summary>
    ''' Deletes the technical-annex rows of one request and eco flag from PATCD_INFO_TECNICA,
    ''' PATCR_CONSTRUCCIONES and PATCR_RESUMEN_INVERSION, in that order. One command object is
    ''' reused for all three statements. It returns False as soon as a statement reports a negative
    ''' count, and True when all three have run. Exceptions from ExecuteNonQuery are not caught here
    ''' and reach the caller.
    ''' </summary>
    Public Function BorrarAnexoTecnica(ByVal idSolicitud As Integer, ByVal eco As Decimal) As Boolean

        Dim command As New System.Data.OleDb.OleDbCommand
        AsignarTransaccion(command)

        command.CommandText = "DELETE * FROM PATCD_INFO_TECNICA WHERE (ID_SOLICITUD = ?) AND (LG_ECOLOGICO = ?)"
        command.Connection = Me.conn
        command.Parameters.Add(New OleDb.OleDbParameter("ID_SOLICITUD", idSolicitud))
        ' eco is passed as a Decimal, so the parameter type is inferred from that value and not
        ' declared as SmallInt as in the adapters.
        command.Parameters.Add(New OleDb.OleDbParameter("LG_ECOLOGICO", eco))
        ' For a DELETE, ExecuteNonQuery returns the number of rows removed. A request with no rows
        ' in a table gives 0, which counts as success and moves on to the next table.
        If command.ExecuteNonQuery() < 0 Then
            Return False
        End If

        ' Only the text changes between statements; the two parameters stay attached in the same
        ' order, so each DELETE is bound to the same id and eco.
        command.CommandText = "DELETE * FROM PATCR_CONSTRUCCIONES WHERE (ID_SOLICITUD = ?) AND (LG_ECOLOGICO = ?)"
        If command.ExecuteNonQuery() < 0 Then
            Return False
        End If

        command.CommandText = "DELETE * FROM PATCR_RESUMEN_INVERSION WHERE (ID_SOLICITUD = ?) AND (LG_ECOLOGICO = ?)"
        If command.ExecuteNonQuery() < 0 Then
            Return False
        End If
        Return True

    End Function

#End Region
#Region "Info Técnica"

    ''' <summary>
    ''' Loads the technical information of one request into a new dsInfoTecnica. CInt rounds eco to
    ''' the nearest whole number, with halves going to the even number: 1.4 gives 1, 0.5 gives 0 and
    ''' 1.5 gives 2. That whole number is the filter the adapter receives.
    ''' </summary>
    Public Function ObtenerInfoTecnica(ByVal idSolicitud As Integer, ByVal eco As Decimal) As BOL.dsInfoTecnica

        Dim ds As New BOL.dsInfoTecnica
        Dim adapter As New System.Data.OleDb.OleDbDataAdapter

        adapter = GetAdapterInfoTecnica(idSolicitud, CInt(eco))
        ' Tables.Add() appends an empty table, and Fill then loads into Tables(0), the first table
        ' in the collection. That is the table just added only when the dataset started with no
        ' tables. Fill adds the columns the select returns and leaves the table without rows when
        ' nothing matches.
        ds.Tables.Add()
        adapter.Fill(ds.Tables(0))

        Return ds

    End Function

    ''' <summary>
    ''' Saves the changes in ds through a new adapter built with the same id and eco filter as the
    ''' load. It returns True only when Update completes; any exception is shown in a message box
    ''' and gives False, so callers learn only the outcome, not the cause.
    ''' </summary>
    Public Function GuardarInfoTecnica(ByVal ds As BOL.dsInfoTecnica, ByVal idSolicitud As Integer, ByVal eco As Decimal) As Boolean

        Dim resultado As Boolean = False
        Dim adapter As New System.Data.OleDb.OleDbDataAdapter

        adapter = GetAdapterInfoTecnica(idSolicitud, CInt(eco))

        Try
            ' Update sends only the rows whose RowState is Added, Modified or Deleted in the table
            ' named like Tables(0). A dataset without changes still returns True here. A row that
            ' no longer matches its original values throws and ends in the Catch.
            adapter.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return resultado

    End Function

#End Region

End Class
