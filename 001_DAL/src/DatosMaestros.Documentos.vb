' Builds OleDb data adapters for several master-data tables and exposes load and save functions
' that pass DataSets through them. The GetAdapter functions in this file each wire a SELECT, a
' positional INSERT, and UPDATE and DELETE commands whose WHERE clauses compare the row's original
' column values, all bound to the class-level conn. The Obtener functions create a DataSet with
' one table and Fill it. The Guardar functions take a DataSet whose first table holds the edited
' rows and call Update, which sends each added, modified or deleted row through the matching
' command. Save failures appear in a message box and come back as False instead of reaching the
' caller.
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class DatosMaestros

#Region "DocumentosSolicitud"

#Region "GetAdapters"
    
    ''' <summary>
    ''' Returns an adapter for the document-per-request-type table: the SELECT is built from tipo
    ''' and fecha, while the insert, update and delete commands are fixed and take their values from
    ''' DataRow columns when the adapter's Update runs.
    ''' </summary>
    Private Function GetAdapterDocumentosSolicitud(ByVal tipo As Integer, ByVal fecha As Date) As OleDbDataAdapter
        Dim DataAdapterSel As New OleDbDataAdapter
        Dim cmdSelSol As New OleDbCommand
        Dim cmdInsSol As New OleDbCommand
        Dim cmdUpdSol As New OleDbCommand
        Dim cmdDelSol As New OleDbCommand

        'Command Select
        cmdSelSol.CommandText = "SELECT C_APLICACION, C_DOCUMENTO, C_TIPO_SOLICITUD, F_DESDE, F_HASTA, L_OBLIGATORIO, N_COPIA, N_ORDEN" & _
                                " FROM DIPA_DOCUMENTOS_TIPO_SOLICITUD WHERE 1=1"
        ' With tipo = 0 no filter is added and fecha is ignored, so every row is read. The leading
        ' WHERE 1=1 lets each filter start with AND, whether or not an earlier one was added.
        If tipo <> 0 Then
            cmdSelSol.CommandText = cmdSelSol.CommandText & " AND C_TIPO_SOLICITUD= " & tipo
            Dim fechaStr As String
            ' Builds a month/day/year literal with two-digit month and day. For example, month 3
            ' and day 5 give "03/05/" followed by the four-digit year. Only the date part of fecha
            ' is used, and any time of day is dropped.
            fechaStr = fecha.Month.ToString.PadLeft(2, "0"c) & "/" & _
                     fecha.Day.ToString.PadLeft(2, "0"c) & "/" & _
                        fecha.Year.ToString
            ' Keeps only rows whose validity range contains fecha: F_DESDE must be on or before
            ' it, and F_HASTA must be on or after it. A null F_HASTA counts as open-ended, so that
            ' row matches any date from F_DESDE on.
            cmdSelSol.CommandText = cmdSelSol.CommandText & "    AND F_DESDE<=#" & fechaStr & "# AND " & _
                    " (F_HASTA Is Null OR F_HASTA>=#" & fechaStr & "#) "
        End If
        ' Rows come back ordered by C_DOCUMENTO, whether or not the tipo filter was applied.
        cmdSelSol.CommandText = cmdSelSol.CommandText & " ORDER BY C_DOCUMENTO"
        ' Every command in this file uses the class-level conn. A DataAdapter opens a closed
        ' connection for Fill or Update and closes it again afterwards.
        cmdSelSol.Connection = conn

        'Command Insert
        cmdInsSol.CommandText = "INSERT INTO DIPA_DOCUMENTOS_TIPO_SOLICITUD(C_APLICACION, C_DOCUMENTO, " & _
                                "C_TIPO_SOLICITUD, F_DESDE, F_HASTA, L_OBLIGATORIO, N_COPIA, N_ORDEN) VALUES " & _
                                "(?, ?, ?, ?, ?, ?, ?, ?)"

        ' OleDb text commands bind parameters by position, not by name. These eight Add calls must
        ' stay in the same order as the column list and the ? markers; reordering either side
        ' writes values into the wrong columns.
        cmdInsSol.Connection = conn
        ' The last constructor argument names the source DataRow column. During Update, each
        ' parameter takes that column's current value from the row being inserted.
        cmdInsSol.Parameters.Add(New OleDb.OleDbParameter("C_APLICACION", OleDb.OleDbType.VarWChar, 4, "C_APLICACION"))
        cmdInsSol.Parameters.Add(New OleDb.OleDbParameter("C_DOCUMENTO", OleDb.OleDbType.Integer, 0, "C_DOCUMENTO"))
        cmdInsSol.Parameters.Add(New OleDb.OleDbParameter("C_TIPO_SOLICITUD", OleDb.OleDbType.Integer, 0, "C_TIPO_SOLICITUD"))
        cmdInsSol.Parameters.Add(New OleDb.OleDbParameter("F_DESDE", OleDb.OleDbType.DBDate, 0, "F_DESDE"))
        cmdInsSol.Parameters.Add(New OleDb.OleDbParameter("F_HASTA", OleDb.OleDbType.DBDate, 0, "F_HASTA"))
        cmdInsSol.Parameters.Add(New OleDb.OleDbParameter("L_OBLIGATORIO", OleDb.OleDbType.VarWChar, 1, "L_OBLIGATORIO"))
        cmdInsSol.Parameters.Add(New OleDb.OleDbParameter("N_COPIA", OleDb.OleDbType.Integer, 0, "N_COPIA"))
        cmdInsSol.Parameters.Add(New OleDb.OleDbParameter("N_ORDEN", OleDb.OleDbType.Integer, 0, "N_ORDEN"))

        'Command Update
        cmdUpdSol.CommandText = "UPDATE DIPA_DOCUMENTOS_TIPO_SOLICITUD SET C_APLICACION = ?, C_DOCUMENTO = ?, " & _
                                "C_TIPO_SOLICITUD = ?, F_DESDE = ?, F_HASTA = ?, L_OBLIGATORIO = ?, N_COPIA = ?, " & _
                                "N_ORDEN = ? WHERE (C_APLICACION = ?) AND (C_DOCUMENTO = ?) AND " & _
                                "(C_TIPO_SOLICITUD = ?) AND (F_DESDE = ? OR ? IS NULL AND F_DESDE IS NULL) AND " & _
                                "(F_HASTA = ? OR ? IS NULL AND F_HASTA IS NULL) AND " & _
                                "(L_OBLIGATORIO = ? OR ? IS NULL AND L_OBLIGATORIO IS NULL) AND " & _
                                "(N_COPIA = ? OR ? IS NULL AND N_COPIA IS NULL) AND " & _
                                "(N_ORDEN = ? OR ? IS NULL AND N_ORDEN IS NULL)"

        ' The first eight parameters feed the SET list from current row values. The next thirteen
        ' feed the WHERE clause from original values, so the update changes zero rows if the
        ' stored row no longer matches what was loaded. Update then raises a concurrency
        ' exception, which the Guardar functions catch.
        cmdUpdSol.Connection = conn
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("C_APLICACION", OleDb.OleDbType.VarWChar, 4, "C_APLICACION"))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("C_DOCUMENTO", OleDb.OleDbType.Integer, 0, "C_DOCUMENTO"))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("C_TIPO_SOLICITUD", OleDb.OleDbType.Integer, 0, "C_TIPO_SOLICITUD"))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("F_DESDE", OleDb.OleDbType.DBDate, 0, "F_DESDE"))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("F_HASTA", OleDb.OleDbType.DBDate, 0, "F_HASTA"))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("L_OBLIGATORIO", OleDb.OleDbType.VarWChar, 1, "L_OBLIGATORIO"))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("N_COPIA", OleDb.OleDbType.Integer, 0, "N_COPIA"))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("N_ORDEN", OleDb.OleDbType.Integer, 0, "N_ORDEN"))
        ' Parameters built with DataRowVersion.Original read the value the row had when it was
        ' filled or last accepted, not the edited value. This lets the WHERE clause find the
        ' stored row even after its key columns were changed in the grid.
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("Original_C_APLICACION", OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, 0, 0, "C_APLICACION", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("Original_C_DOCUMENTO", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "C_DOCUMENTO", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("Original_C_TIPO_SOLICITUD", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "C_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("Original_F_DESDE", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, 0, 0, "F_DESDE", System.Data.DataRowVersion.Original, Nothing))
        ' Each nullable column needs two copies of the same original value: one for the "= ?" test
        ' and one for "? IS NULL". Because AND binds tighter than OR, a row with a null original
        ' F_DESDE fails "F_DESDE = NULL" but matches the second branch when the stored F_DESDE is
        ' also null.
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("Original_F_DESDE1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, 0, 0, "F_DESDE", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("Original_F_HASTA", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, 0, 0, "F_HASTA", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("Original_F_HASTA1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, 0, 0, "F_HASTA", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("Original_L_OBLIGATORIO", OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, 0, 0, "L_OBLIGATORIO", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("Original_L_OBLIGATORIO1", OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, 0, 0, "L_OBLIGATORIO", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("Original_N_COPIA", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "N_COPIA", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("Original_N_COPIA1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "N_COPIA", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("Original_N_ORDEN", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "N_ORDEN", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("Original_N_ORDEN1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "N_ORDEN", System.Data.DataRowVersion.Original, Nothing))

        'Command Delete
        cmdDelSol.CommandText = "DELETE FROM DIPA_DOCUMENTOS_TIPO_SOLICITUD WHERE (C_APLICACION = ?) AND " & _
                                "(C_DOCUMENTO = ?) AND (C_TIPO_SOLICITUD = ?) AND " & _
                                "(F_DESDE = ? OR ? IS NULL AND F_DESDE IS NULL) AND " & _
                                "(F_HASTA = ? OR ? IS NULL AND F_HASTA IS NULL) AND " & _
                                "(L_OBLIGATORIO = ? OR ? IS NULL AND L_OBLIGATORIO IS NULL) AND " & _
                                "(N_COPIA = ? OR ? IS NULL AND N_COPIA IS NULL) AND " & _
                                "(N_ORDEN = ? OR ? IS NULL AND N_ORDEN IS NULL)"

        ' The delete uses the same thirteen original-value parameters, in the same order as its
        ' WHERE clause. A row changed in the database since it was read is not deleted, and Update
        ' reports a concurrency failure instead.
        cmdDelSol.Connection = conn
        cmdDelSol.Parameters.Add(New OleDb.OleDbParameter("Original_C_APLICACION", OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, 0, 0, "C_APLICACION", System.Data.DataRowVersion.Original, Nothing))
        cmdDelSol.Parameters.Add(New OleDb.OleDbParameter("Original_C_DOCUMENTO", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "C_DOCUMENTO", System.Data.DataRowVersion.Original, Nothing))
        cmdDelSol.Parameters.Add(New OleDb.OleDbParameter("Original_C_TIPO_SOLICITUD", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "C_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        cmdDelSol.Parameters.Add(New OleDb.OleDbParameter("Original_F_DESDE", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, 0, 0, "F_DESDE", System.Data.DataRowVersion.Original, Nothing))
        cmdDelSol.Parameters.Add(New OleDb.OleDbParameter("Original_F_DESDE1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, 0, 0, "F_DESDE", System.Data.DataRowVersion.Original, Nothing))
        cmdDelSol.Parameters.Add(New OleDb.OleDbParameter("Original_F_HASTA", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, 0, 0, "F_HASTA", System.Data.DataRowVersion.Original, Nothing))
        cmdDelSol.Parameters.Add(New OleDb.OleDbParameter("Original_F_HASTA1", OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, 0, 0, "F_HASTA", System.Data.DataRowVersion.Original, Nothing))
        cmdDelSol.Parameters.Add(New OleDb.OleDbParameter("Original_L_OBLIGATORIO", OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, 0, 0, "L_OBLIGATORIO", System.Data.DataRowVersion.Original, Nothing))
        cmdDelSol.Parameters.Add(New OleDb.OleDbParameter("Original_L_OBLIGATORIO1", OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, 0, 0, "L_OBLIGATORIO", System.Data.DataRowVersion.Original, Nothing))
        cmdDelSol.Parameters.Add(New OleDb.OleDbParameter("Original_N_COPIA", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "N_COPIA", System.Data.DataRowVersion.Original, Nothing))
        cmdDelSol.Parameters.Add(New OleDb.OleDbParameter("Original_N_COPIA1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "N_COPIA", System.Data.DataRowVersion.Original, Nothing))
        cmdDelSol.Parameters.Add(New OleDb.OleDbParameter("Original_N_ORDEN", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "N_ORDEN", System.Data.DataRowVersion.Original, Nothing))
        cmdDelSol.Parameters.Add(New OleDb.OleDbParameter("Original_N_ORDEN1", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "N_ORDEN", System.Data.DataRowVersion.Original, Nothing))

        ' The adapter owns all four commands. Update picks one per row according to its RowState:
        ' Added rows go to insert, Modified rows to update and Deleted rows to delete.
        DataAdapterSel.SelectCommand = cmdSelSol
        DataAdapterSel.InsertCommand = cmdInsSol
        DataAdapterSel.UpdateCommand = cmdUpdSol
        DataAdapterSel.DeleteCommand = cmdDelSol

        Return DataAdapterSel
    End Function
#End Region

#Region "Documentos"
    ''' <summary>
    ''' The function name doubles as the return variable. The caller gets a new DataSet holding a
    ''' single table, filled from the documents SELECT and ordered by C_DOCUMENTO.
    ''' </summary>
    Public Function ObtenerDocumentos() As DataSet
        ObtenerDocumentos = New DataSet
        Dim dataAdapterDocumentos As New OleDbDataAdapter
        dataAdapterDocumentos = GetAdapterDocumentos()
        ' Tables.Add with no arguments creates a table with a default name. GuardarDocumentos
        ' reads that name back from Tables(0).TableName, so a DataSet from here can be passed back
        ' unchanged for saving.
        ObtenerDocumentos.Tables.Add()
        dataAdapterDocumentos.Fill(ObtenerDocumentos.Tables(0))
    End Function

    ''' <summary>
    ''' Returns True only if every pending change in the first table was written. The result starts
    ''' as False and is set to True only after Update completes without an exception.
    ''' </summary>
    Public Function GuardarDocumentos(ByVal ds As DataSet) As Boolean
        GuardarDocumentos = False
        Dim dataAdapterDocumentos As New OleDbDataAdapter
        dataAdapterDocumentos = GetAdapterDocumentos()

        Try
            ' Update processes rows one at a time and stops at the first error. Rows already
            ' written stay in the database and are marked unchanged, while the failing row and any
            ' after it keep their pending state, so a later call retries them.
            dataAdapterDocumentos.Update(ds, ds.Tables(0).TableName)
            GuardarDocumentos = True

        Catch ex As Exception
            ' Any failure, including a missing DataSet, an empty Tables collection or a
            ' concurrency conflict, is shown to the user as its message text, and the function
            ' returns False.
            MessageBox.Show(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Returns an adapter over the documents table that reads all rows with no filter. It is shared
    ''' by ObtenerDocumentos and GuardarDocumentos, so both work with the same column set.
    ''' </summary>
    Private Function GetAdapterDocumentos() As OleDbDataAdapter
        Dim DataAdapterSel As New OleDbDataAdapter
        Dim cmdSelSol As New OleDbCommand
        Dim cmdInsSol As New OleDbCommand
        Dim cmdUpdSol As New OleDbCommand
        Dim cmdDelSol As New OleDbCommand

        'Command Select
        cmdSelSol.CommandText = "SELECT C_DOCUMENTO, D_DOCUMENTO, L_ESPECIFICAR, T_DESCRIPCION " & _
                                " FROM DIPA_DOCUMENTOS"
        ' Orders by C_DOCUMENTO, the same column the update and delete WHERE clauses use as the
        ' key.
        cmdSelSol.CommandText = cmdSelSol.CommandText & " ORDER BY C_DOCUMENTO"
        cmdSelSol.Connection = conn

        'Command Insert
        cmdInsSol.CommandText = "INSERT INTO DIPA_DOCUMENTOS(C_DOCUMENTO, D_DOCUMENTO, L_ESPECIFICAR, T_DESCRIPCION) VALUES " & _
                                "(?, ?, ?, ?)"

        cmdInsSol.Connection = conn
        cmdInsSol.Parameters.Add(New OleDb.OleDbParameter("C_DOCUMENTO", OleDb.OleDbType.Integer, 0, "C_DOCUMENTO"))
        cmdInsSol.Parameters.Add(New OleDb.OleDbParameter("D_DOCUMENTO", OleDb.OleDbType.VarWChar, 150, "D_DOCUMENTO"))
        cmdInsSol.Parameters.Add(New OleDb.OleDbParameter("L_ESPECIFICAR", OleDb.OleDbType.VarWChar, 1, "L_ESPECIFICAR"))
        ' A size of 0 sets no fixed length for T_DESCRIPCION, unlike D_DOCUMENTO (150) and
        ' L_ESPECIFICAR (1), which have explicit sizes.
        cmdInsSol.Parameters.Add(New OleDb.OleDbParameter("T_DESCRIPCION", OleDb.OleDbType.VarWChar, 0, "T_DESCRIPCION"))

        'Command Update
        cmdUpdSol.CommandText = "UPDATE DIPA_DOCUMENTOS SET C_DOCUMENTO = ?, D_DOCUMENTO = ?, L_ESPECIFICAR = ?, " & _
                                "T_DESCRIPCION = ? WHERE (C_DOCUMENTO = ?) AND (D_DOCUMENTO = ? OR ? IS NULL AND D_DOCUMENTO IS NULL) AND " & _
                                "(L_ESPECIFICAR = ? OR ? IS NULL AND L_ESPECIFICAR IS NULL)"

        ' The WHERE clause checks C_DOCUMENTO, D_DOCUMENTO and L_ESPECIFICAR against their
        ' original values but not T_DESCRIPCION. A stored description changed by someone else does
        ' not stop this update. The parameter count is nine: four for SET plus five for the WHERE
        ' clause.
        cmdUpdSol.Connection = conn
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("C_DOCUMENTO", OleDb.OleDbType.Integer, 0, "C_DOCUMENTO"))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("D_DOCUMENTO", OleDb.OleDbType.VarWChar, 150, "D_DOCUMENTO"))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("L_ESPECIFICAR", OleDb.OleDbType.VarWChar, 1, "L_ESPECIFICAR"))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("T_DESCRIPCION", OleDb.OleDbType.VarWChar, 0, "T_DESCRIPCION"))
        ' Original-value parameters follow the WHERE order: the key once, then two copies each of
        ' D_DOCUMENTO and L_ESPECIFICAR for the "= ?" and "? IS NULL" branches.
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("Original_C_DOCUMENTO", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "C_DOCUMENTO", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("Original_D_DOCUMENTO", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, 0, 0, "D_DOCUMENTO", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("Original_D_DOCUMENTO1", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, 0, 0, "D_DOCUMENTO", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("Original_L_ESPECIFICAR", OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, 0, 0, "L_ESPECIFICAR", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdSol.Parameters.Add(New OleDb.OleDbParameter("Original_L_ESPECIFICAR1", OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, 0, 0, "L_ESPECIFICAR", System.Data.DataRowVersion.Original, Nothing))

        'Command Delete
        cmdDelSol.CommandText = "DELETE FROM DIPA_DOCUMENTOS WHERE (C_DOCUMENTO = ?) AND " & _
                                "(D_DOCUMENTO = ? OR ? IS NULL AND D_DOCUMENTO IS NULL) AND " & _
                                "(L_ESPECIFICAR = ? OR ? IS NULL AND L_ESPECIFICAR IS NULL)"

        cmdDelSol.Connection = conn
        ' Same five original-value parameters as the update, so deletes match on the key plus the
        ' two checked columns and ignore T_DESCRIPCION.
        cmdDelSol.Parameters.Add(New OleDb.OleDbParameter("Original_C_DOCUMENTO", OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "C_DOCUMENTO", System.Data.DataRowVersion.Original, Nothing))
        cmdDelSol.Parameters.Add(New OleDb.OleDbParameter("Original_D_DOCUMENTO", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, 0, 0, "D_DOCUMENTO", System.Data.DataRowVersion.Original, Nothing))
        cmdDelSol.Parameters.Add(New OleDb.OleDbParameter("Original_D_DOCUMENTO1", OleDb.OleDbType.VarWChar, 150, System.Data.ParameterDirection.Input, False, 0, 0, "D_DOCUMENTO", System.Data.DataRowVersion.Original, Nothing))
        cmdDelSol.Parameters.Add(New OleDb.OleDbParameter("Original_L_ESPECIFICAR", OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, 0, 0, "L_ESPECIFICAR", System.Data.DataRowVersion.Original, Nothing))
        cmdDelSol.Parameters.Add(New OleDb.OleDbParameter("Original_L_ESPECIFICAR1", OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, 0, 0, "L_ESPECIFICAR", System.Data.DataRowVersion.Original, Nothing))

        DataAdapterSel.SelectCommand = cmdSelSol
        DataAdapterSel.InsertCommand = cmdInsSol
        DataAdapterSel.UpdateCommand = cmdUpdSol
        DataAdapterSel.DeleteCommand = cmdDelSol

        Return DataAdapterSel
    End Function
#End Region

#End Region

#Region "CNAE"
    ''' <summary>
    ''' Saves changes through the adapter returned by GetAdapterCNAE. It follows the same pattern as
    ''' GuardarDocumentos: Update on the first table's name, True on success, and a message box with
    ''' False on any exception.
    ''' </summary>
    Public Function GuardarCNAE(ByVal ds As DataSet) As Boolean
        GuardarCNAE = False
        Dim dataAdapterDocumentos As New OleDbDataAdapter
        dataAdapterDocumentos = GetAdapterCNAE()
        Try
            dataAdapterDocumentos.Update(ds, ds.Tables(0).TableName)
            GuardarCNAE = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
#End Region

#Region "Municipios"
    ''' <summary>
    ''' Saves province-and-municipality rows through GetAdapterMunicipio. Both code columns are
    ''' checked as the original key, so renumbering a municipality in the grid updates the stored
    ''' row that had the old codes.
    ''' </summary>
    Public Function GuardarMunicipios(ByVal ds As DataSet) As Boolean
        GuardarMunicipios = False
        Dim dataAdapterDocumentos As New OleDbDataAdapter
        dataAdapterDocumentos = GetAdapterMunicipio()
        Try
            dataAdapterDocumentos.Update(ds, ds.Tables(0).TableName)
            GuardarMunicipios = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds the municipalities adapter. Its SELECT returns every row ordered by province, then
    ''' municipality, and its update and delete match on the original C_PROVINCIA, C_MUNICIPIO and
    ''' D_MUNICIPIO.
    ''' </summary>
    Private Function GetAdapterMunicipio() As OleDbDataAdapter
        Dim da As New OleDbDataAdapter
        Dim sqlSelect As New OleDbCommand
        Dim sqlInsert As New OleDbCommand
        Dim sqlUpdate As New OleDbCommand
        Dim sqlDelete As New OleDbCommand

        sqlSelect.CommandText = "SELECT C_PROVINCIA, C_MUNICIPIO, D_MUNICIPIO FROM DIPA_MUNICIPIOS ORDER BY C_PROVINCIA, C_MUNICIPIO"
        sqlSelect.Connection = conn

        sqlInsert.CommandText = "INSERT INTO DIPA_MUNICIPIOS(C_PROVINCIA, C_MUNICIPIO, D_MUNICIPIO) VALUES (?, ?, ?)"
        sqlInsert.Connection = conn
        ' Both codes are bound as SmallInt, a 16-bit integer. Values outside that range fail when
        ' the command runs, not when they are entered in the DataSet.
        sqlInsert.Parameters.Add(New OleDbParameter("C_PROVINCIA", OleDbType.SmallInt, 0, "C_PROVINCIA"))
        sqlInsert.Parameters.Add(New OleDbParameter("C_MUNICIPIO", OleDbType.SmallInt, 0, "C_MUNICIPIO"))
        sqlInsert.Parameters.Add(New OleDbParameter("D_MUNICIPIO", OleDbType.VarWChar, 100, "D_MUNICIPIO"))

        sqlUpdate.CommandText = "UPDATE DIPA_MUNICIPIOS SET C_PROVINCIA = ?, C_MUNICIPIO = ?, D_MUNICIPIO = ? " & _
                                "WHERE (C_PROVINCIA = ?) AND (C_MUNICIPIO = ?) AND (D_MUNICIPIO = ? OR ? IS NULL AND D_MUNICIPIO IS NULL)"
        ' Seven parameters: three current values for SET, then the two original codes and two
        ' copies of the original D_MUNICIPIO for the null-aware comparison.
        sqlUpdate.Connection = conn
        sqlUpdate.Parameters.Add(New OleDbParameter("C_PROVINCIA", OleDbType.SmallInt, 0, "C_PROVINCIA"))
        sqlUpdate.Parameters.Add(New OleDbParameter("C_MUNICIPIO", OleDbType.SmallInt, 0, "C_MUNICIPIO"))
        sqlUpdate.Parameters.Add(New OleDbParameter("D_MUNICIPIO", OleDbType.VarWChar, 100, "D_MUNICIPIO"))
        ' The CType(0, Byte) arguments are the precision and scale slots of this constructor
        ' overload, which take Byte values.
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_C_PROVINCIA", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_PROVINCIA", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_C_MUNICIPIO", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_MUNICIPIO", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_D_MUNICIPIO", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_MUNICIPIO", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_D_MUNICIPIO1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_MUNICIPIO", System.Data.DataRowVersion.Original, Nothing))

        sqlDelete.CommandText = "DELETE FROM DIPA_MUNICIPIOS " & _
                                "WHERE (C_PROVINCIA = ?) AND (C_MUNICIPIO = ?) AND (D_MUNICIPIO = ? OR ? IS NULL AND D_MUNICIPIO IS NULL)"
        ' The delete matches on the same four original values as the update, so a municipality
        ' whose name was changed in the database is not removed.
        sqlDelete.Connection = conn
        sqlDelete.Parameters.Add(New OleDbParameter("Original_C_PROVINCIA", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_PROVINCIA", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_C_MUNICIPIO", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_MUNICIPIO", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_D_MUNICIPIO", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_MUNICIPIO", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_D_MUNICIPIO1", OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_MUNICIPIO", System.Data.DataRowVersion.Original, Nothing))

        da.SelectCommand = sqlSelect
        da.InsertCommand = sqlInsert
        da.UpdateCommand = sqlUpdate
        da.DeleteCommand = sqlDelete

        Return da
    End Function
#End Region

#Region "Provincias"
    ''' <summary>
    ''' Saves province rows through GetAdapterProvincia, returning False and showing the message if
    ''' Update throws.
    ''' </summary>
    Public Function GuardarProvincias(ByVal ds As DataSet) As Boolean
        GuardarProvincias = False
        Dim dataAdapterDocumentos As New OleDbDataAdapter
        dataAdapterDocumentos = GetAdapterProvincia()
        Try
            dataAdapterDocumentos.Update(ds, ds.Tables(0).TableName)
            GuardarProvincias = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds the provinces adapter over C_PROVINCIA and D_PROVINCIA, with rows read in code order
    ''' and writes matched on the original code and name.
    ''' </summary>
    Private Function GetAdapterProvincia() As OleDbDataAdapter
        Dim da As New OleDbDataAdapter
        Dim sqlSelect As New OleDbCommand
        Dim sqlInsert As New OleDbCommand
        Dim sqlUpdate As New OleDbCommand
        Dim sqlDelete As New OleDbCommand

        sqlSelect.CommandText = "SELECT C_PROVINCIA, D_PROVINCIA FROM DIPA_PROVINCIAS ORDER BY C_PROVINCIA"
        sqlSelect.Connection = conn

        sqlInsert.CommandText = "INSERT INTO DIPA_PROVINCIAS(C_PROVINCIA, D_PROVINCIA) VALUES (?, ?)"
        sqlInsert.Connection = conn
        sqlInsert.Parameters.Add(New OleDbParameter("C_PROVINCIA", OleDbType.SmallInt, 0, "C_PROVINCIA"))
        sqlInsert.Parameters.Add(New OleDbParameter("D_PROVINCIA", OleDbType.VarWChar, 50, "D_PROVINCIA"))

        ' Five parameters in all: two for SET, then the original code and two copies of the
        ' original name for the "= ?" and "? IS NULL" branches.
        sqlUpdate.CommandText = "UPDATE DIPA_PROVINCIAS SET C_PROVINCIA = ?, D_PROVINCIA = ? " & _
                                "WHERE (C_PROVINCIA = ?) AND (D_PROVINCIA = ? OR ? IS NULL AND D_PROVINCIA IS NULL)"
        sqlUpdate.Connection = conn
        sqlUpdate.Parameters.Add(New OleDbParameter("C_PROVINCIA", OleDbType.SmallInt, 0, "C_PROVINCIA"))
        sqlUpdate.Parameters.Add(New OleDbParameter("D_PROVINCIA", OleDbType.VarWChar, 50, "D_PROVINCIA"))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_C_PROVINCIA", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_PROVINCIA", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_D_PROVINCIA", OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_PROVINCIA", System.Data.DataRowVersion.Original, Nothing))
        sqlUpdate.Parameters.Add(New OleDbParameter("Original_D_PROVINCIA1", OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_PROVINCIA", System.Data.DataRowVersion.Original, Nothing))

        sqlDelete.CommandText = "DELETE FROM DIPA_PROVINCIAS " & _
                                "WHERE (C_PROVINCIA = ?) AND (D_PROVINCIA = ? OR ? IS NULL AND D_PROVINCIA IS NULL)"
        ' Same three original-value parameters as the update, in WHERE order.
        sqlDelete.Connection = conn
        sqlDelete.Parameters.Add(New OleDbParameter("Original_C_PROVINCIA", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_PROVINCIA", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_D_PROVINCIA", OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_PROVINCIA", System.Data.DataRowVersion.Original, Nothing))
        sqlDelete.Parameters.Add(New OleDbParameter("Original_D_PROVINCIA1", OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_PROVINCIA", System.Data.DataRowVersion.Original, Nothing))

        da.SelectCommand = sqlSelect
        da.InsertCommand = sqlInsert
        da.UpdateCommand = sqlUpdate
        da.DeleteCommand = sqlDelete

        Return da
    End Function
#End Region

#Region "CRAE"
    ''' <summary>
    ''' Saves through GetAdapterCRAE and reports any exception in a message box, returning False.
    ''' </summary>
    Public Function GuardarCRAE(ByVal ds As DataSet) As Boolean
        GuardarCRAE = False
        Dim dataAdapterDocumentos As New OleDbDataAdapter
        dataAdapterDocumentos = GetAdapterCRAE()
        Try
            dataAdapterDocumentos.Update(ds, ds.Tables(0).TableName)
            GuardarCRAE = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
#End Region

#Region "Materia"
    ''' <summary>
    ''' Saves through GetAdapterMateria. Success means Update finished for every changed row of the
    ''' first table.
    ''' </summary>
    Public Function GuardarMateria(ByVal ds As DataSet) As Boolean
        GuardarMateria = False
        Dim dataAdapterDocumentos As New OleDbDataAdapter
        dataAdapterDocumentos = GetAdapterMateria()
        Try
            dataAdapterDocumentos.Update(ds, ds.Tables(0).TableName)
            GuardarMateria = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
#End Region

#Region "Forma Juridica"
    ''' <summary>
    ''' Saves through GetAdapterFormaJuridica, following the same Update, True or message-box
    ''' pattern.
    ''' </summary>
    Public Function GuardarFormaJuridica(ByVal ds As DataSet) As Boolean
        GuardarFormaJuridica = False
        Dim dataAdapterDocumentos As New OleDbDataAdapter
        dataAdapterDocumentos = GetAdapterFormaJuridica()
        Try
            dataAdapterDocumentos.Update(ds, ds.Tables(0).TableName)
            GuardarFormaJuridica = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
#End Region

#Region "Sector"
    ''' <summary>
    ''' Saves through GetAdapterSector. An exception is shown to the user and leaves the result
    ''' False.
    ''' </summary>
    Public Function GuardarSector(ByVal ds As DataSet) As Boolean
        GuardarSector = False
        Dim dataAdapterDocumentos As New OleDbDataAdapter
        dataAdapterDocumentos = GetAdapterSector()
        Try
            dataAdapterDocumentos.Update(ds, ds.Tables(0).TableName)
            GuardarSector = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
#End Region

#Region "ConceptosResumen"
    Public Function GuardarConceptosResumen(ByVal ds As DataSet) As Boolean
        GuardarConceptosResumen = False
        Dim dataAdapterDocumentos As New OleDbDataAdapter
        ' GetAdapterConceptosResumen is called with the fixed arguments 0, 0 and -1. Only Update
        ' is called here, so rows are written through whichever insert, update and delete commands
        ' that adapter carries.
        dataAdapterDocumentos = GetAdapterConceptosResumen(0, 0, -1)
        Try
            dataAdapterDocumentos.Update(ds, ds.Tables(0).TableName)
            GuardarConceptosResumen = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
#End Region

#Region " PlantillasBalance"
    ''' <summary>
    ''' Fills a new single-table DataSet from GetAdapterPlantillasBalance, pairing with
    ''' GuardarPlantillasBalance the same way ObtenerDocumentos pairs with GuardarDocumentos.
    ''' </summary>
    Public Function ObtenerPlantillasBalance() As DataSet
        ObtenerPlantillasBalance = New DataSet
        Dim dataAdapterPlantillas As New OleDbDataAdapter
        dataAdapterPlantillas = GetAdapterPlantillasBalance()
        ObtenerPlantillasBalance.Tables.Add()
        dataAdapterPlantillas.Fill(ObtenerPlantillasBalance.Tables(0))
    End Function

    ''' <summary>
    ''' Writes pending changes from the first table through a fresh adapter from
    ''' GetAdapterPlantillasBalance. It returns True only when Update completes, and otherwise shows
    ''' the exception message and returns False.
    ''' </summary>
    Public Function GuardarPlantillasBalance(ByVal ds As DataSet) As Boolean
        GuardarPlantillasBalance = False
        Dim dataAdapterPlantillas As New OleDbDataAdapter
        dataAdapterPlantillas = GetAdapterPlantillasBalance()
        Try
            dataAdapterPlantillas.Update(ds, ds.Tables(0).TableName)
            GuardarPlantillasBalance = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
#End Region

End Class
