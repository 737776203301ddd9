' Builds OleDb data adapters over the PATCD_DECLARATIVAS and PATCP_CRITERIOS_BARE tables, and
' provides load and save routines that return or accept DataSets. Each public loader gets an
' adapter from a private builder, adds a fresh table to a new DataSet and fills it from the
' adapter's SELECT. That SELECT's WHERE clause is assembled from the filter arguments. Saving goes
' through the same builder, whose INSERT, UPDATE and DELETE commands bind positional parameters to
' DataRow columns, with UPDATE and DELETE matching on the row's original values. All commands
' share the class's conn connection; the adapter opens and closes it around each Fill or Update
' when it is closed.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports BOL
Partial Public Class DatosMaestros

#Region "DECLARATIVAS"
    ''' <summary>
    ''' Filters are switched on by sentinel values. A tipo of 0 skips both the type and the date
    ''' conditions, and an id_declarativa of 0 skips the id condition. LG_PAGO is filtered whenever
    ''' lg_pago is 0 or more, so the default of 0 restricts rows to LG_PAGO = 0, and only a negative
    ''' value drops that condition.
    ''' </summary>
    Private Function GetAdapterDeclarativas(ByVal tipo As Integer, ByVal fecha As Date, Optional ByVal lg_pago As Integer = 0, Optional ByVal id_declarativa As Integer = 0) As OleDbDataAdapter
        '-----------------------------------------------------------------------
        ' Devuelve el Adaptador de datos para la tabla PATCD_DECLARATIVAS
        '-----------------------------------------------------------------------

        Dim da As New OleDbDataAdapter

        Dim selectCmd As New OleDbCommand
        Dim insertCmd As New OleDbCommand
        Dim updateCmd As New OleDbCommand
        Dim deleteCmd As New OleDbCommand

        ' WHERE 1=1 lets every optional condition below be appended the same way with a leading
        ' AND, whatever combination is active.
        selectCmd.CommandText = "SELECT CD_TIPO_SOLICITUD, DS_DECLARATIVA, " & _
                 "FH_CREACION, FH_DEROGACION, ID_DECLARATIVA " & _
                  "FROM PATCD_DECLARATIVAS WHERE 1=1"
        If tipo <> 0 Then
            selectCmd.CommandText = selectCmd.CommandText & " AND CD_TIPO_SOLICITUD= " & tipo
            ' The date is written month first, with each part padded, and placed inside #
            ' delimiters; for example 5 March 2007 becomes 03/05/2007. Building it by hand keeps
            ' the literal independent of the current culture's date format.
            Dim fec As String = fecha.Month.ToString.PadLeft(2, "0"c) & "/" & _
                                  fecha.Day.ToString.PadLeft(2, "0"c) & "/" & _
                                  fecha.Year.ToString
            ' Keeps only rows in force on that date: created on or before it, and either never
            ' repealed or repealed on or after it, so a row repealed exactly on fecha still
            ' qualifies.
            selectCmd.CommandText = selectCmd.CommandText & _
                                    "    AND FH_CREACION<=#" & fec & "# AND  " & _
                                    "(FH_DEROGACION Is Null OR FH_DEROGACION>=#" & fec & "#) "
        End If
        If lg_pago >= 0 Then
            selectCmd.CommandText = selectCmd.CommandText & " AND LG_PAGO= " & lg_pago.ToString
        End If
        If id_declarativa <> 0 Then
            selectCmd.CommandText = selectCmd.CommandText & " AND ID_DECLARATIVA= " & id_declarativa.ToString
        End If
        selectCmd.CommandText = selectCmd.CommandText & " ORDER BY ID_DECLARATIVA"
        selectCmd.Connection = Me.conn


        ' OleDb binds ? placeholders by position, not by name, so the parameters below must be
        ' added in exactly this statement's column order. Each parameter takes the current value
        ' of the DataRow column named in its source-column argument.
        insertCmd.CommandText = "INSERT INTO PATCD_DECLARATIVAS(CD_TIPO_SOLICITUD, " & _
                 "DS_DECLARATIVA, FH_CREACION, FH_DEROGACION, ID_DECLARATIVA)" & _
                  " VALUES (?, ?, ?, ?, ?)"
        insertCmd.Connection = Me.conn
        insertCmd.Parameters.Add(New OleDbParameter("CD_TIPO_SOLICITUD", OleDbType.Integer, 0, "CD_TIPO_SOLICITUD"))
        insertCmd.Parameters.Add(New OleDbParameter("DS_DECLARATIVA", OleDbType.VarWChar, 0, "DS_DECLARATIVA"))
        insertCmd.Parameters.Add(New OleDbParameter("FH_CREACION", OleDbType.DBDate, 0, "FH_CREACION"))
        insertCmd.Parameters.Add(New OleDbParameter("FH_DEROGACION", OleDbType.DBDate, 0, "FH_DEROGACION"))
        insertCmd.Parameters.Add(New OleDbParameter("ID_DECLARATIVA", OleDbType.Integer, 0, "ID_DECLARATIVA"))

        ' Optimistic concurrency: the row is found by its original ID and changes only if
        ' CD_TIPO_SOLICITUD, FH_CREACION and FH_DEROGACION still hold the values that were read.
        ' Each "= ? OR ? IS NULL AND col IS NULL" group treats two nulls as equal. If no row
        ' matches, the adapter's Update raises a concurrency exception.
        updateCmd.CommandText = "UPDATE PATCD_DECLARATIVAS SET " & _
                "CD_TIPO_SOLICITUD = ?, DS_DECLARATIVA = ?, FH_CREACION = ?, " & _
                "FH_DEROGACION = ?, ID_DECLARATIVA = ? " & _
                "WHERE (ID_DECLARATIVA = ?) AND (CD_TIPO_SOLICITUD = ? OR ? IS NULL AND " & _
                "CD_TIPO_SOLICITUD IS NULL) AND (FH_CREACION = ? OR ? IS NULL AND " & _
                "FH_CREACION IS NULL) AND (FH_DEROGACION = ? OR ? IS NULL AND " & _
                "FH_DEROGACION IS NULL)"
        updateCmd.Connection = Me.conn
        updateCmd.Parameters.Add(New OleDbParameter("CD_TIPO_SOLICITUD", OleDbType.Integer, 0, "CD_TIPO_SOLICITUD"))
        updateCmd.Parameters.Add(New OleDbParameter("DS_DECLARATIVA", OleDbType.VarWChar, 0, "DS_DECLARATIVA"))
        updateCmd.Parameters.Add(New OleDbParameter("FH_CREACION", OleDbType.DBDate, 0, "FH_CREACION"))
        updateCmd.Parameters.Add(New OleDbParameter("FH_DEROGACION", OleDbType.DBDate, 0, "FH_DEROGACION"))
        updateCmd.Parameters.Add(New OleDbParameter("ID_DECLARATIVA", OleDbType.Integer, 0, "ID_DECLARATIVA"))
        ' From here the parameters take DataRowVersion.Original. Each column compared null-safely
        ' is added twice, as the plain and the "1" copy, because it fills two placeholders. The 5
        ' current and 7 original values match the statement's 12 placeholders in order.
        updateCmd.Parameters.Add(New OleDbParameter("Original_ID_DECLARATIVA", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_DECLARATIVA", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New OleDbParameter("Original_CD_TIPO_SOLICITUD", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New OleDbParameter("Original_CD_TIPO_SOLICITUD1", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New OleDbParameter("Original_FH_CREACION", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_CREACION", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New OleDbParameter("Original_FH_CREACION1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_CREACION", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New OleDbParameter("Original_FH_DEROGACION", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_DEROGACION", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New OleDbParameter("Original_FH_DEROGACION1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_DEROGACION", System.Data.DataRowVersion.Original, Nothing))

        ' Uses the same original-value match as the update, so a row changed by someone else since
        ' the read is not deleted. Its 7 placeholders are filled by the 7 parameters below in
        ' order.
        deleteCmd.CommandText = "DELETE FROM PATCD_DECLARATIVAS WHERE (ID_DECLARATIVA = ?) AND " & _
                            "(CD_TIPO_SOLICITUD = ? OR ? IS NULL AND " & _
                            "CD_TIPO_SOLICITUD IS NULL) AND (FH_CREACION = ? OR ? IS NULL AND " & _
                            "FH_CREACION IS NULL) AND " & _
                            "(FH_DEROGACION = ? OR ? IS NULL AND " & _
                            "FH_DEROGACION IS NULL)"

        deleteCmd.Connection = Me.conn
        deleteCmd.Parameters.Add(New OleDbParameter("Original_ID_DECLARATIVA", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_DECLARATIVA", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New OleDbParameter("Original_CD_TIPO_SOLICITUD", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New OleDbParameter("Original_CD_TIPO_SOLICITUD1", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New OleDbParameter("Original_FH_CREACION", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_CREACION", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New OleDbParameter("Original_FH_CREACION1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_CREACION", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New OleDbParameter("Original_FH_DEROGACION", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_DEROGACION", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New OleDbParameter("Original_FH_DEROGACION1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_DEROGACION", System.Data.DataRowVersion.Original, Nothing))


        ' The adapter carries all four commands, so the same object can both Fill a table and
        ' write its changes back with Update.
        da.SelectCommand = selectCmd
        da.InsertCommand = insertCmd
        da.UpdateCommand = updateCmd
        da.DeleteCommand = deleteCmd


        Return da

    End Function

    ''' <summary>
    ''' Reads PATCP_CRITERIOS_BARE through the criteria adapter, with the same filter sentinels, and
    ''' returns the rows in the typed dsCriteriosBare instead of a plain DataSet.
    ''' </summary>
    Public Function ObtenerCriteriosValoracionReport(ByVal tipo As Integer, ByVal fecha As Date, Optional ByVal lg_pago As Integer = 0, Optional ByVal id_criterio As Integer = 0) As BOL.dsCriteriosBare
        '--------------------------------------------------
        ' Obtiene los criterios vigentes a través del tiempo
        '--------------------------------------------------
        Dim ds As New BOL.dsCriteriosBare
        Dim da As New OleDbDataAdapter
        da = GetAdapterCriteriosValoracion(tipo, fecha, lg_pago, id_criterio)
        ' Adds a table so that Fill has a target; Fill creates the columns from the SELECT's
        ' result set when the target table has none.
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        ObtenerCriteriosValoracionReport = ds
    End Function
#End Region

#Region "BAREMO ECONÓMICO CONVENIO 2007"
    ''' <summary>
    ''' Same filtering as the builder: tipo 0 and id_criterio 0 disable their conditions, while
    ''' lg_pago filters unless it is negative. The result is a new DataSet holding one filled table
    ''' ordered by ID_CRITERIO.
    ''' </summary>
    Public Function ObtenerCriteriosValoracion(ByVal tipo As Integer, ByVal fecha As Date, Optional ByVal lg_pago As Integer = 0, Optional ByVal id_criterio As Integer = 0) As DataSet
        '--------------------------------------------------
        ' Obtiene los criterios vigentes a través del tiempo
        '--------------------------------------------------
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter
        da = GetAdapterCriteriosValoracion(tipo, fecha, lg_pago, id_criterio)
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        ObtenerCriteriosValoracion = ds
    End Function

    ''' <summary>
    ''' Writes every added, modified or deleted row of the first table using the criteria adapter's
    ''' INSERT, UPDATE and DELETE; unchanged rows are left alone. Returns True only when the whole
    ''' Update call finishes without an exception.
    ''' </summary>
    Public Function GuardarCriteriosValoracion(ByVal ds As DataSet) As Boolean
        '-----------------------------------------------------------------------
        ' Salva los Criterios de valoracion (Baremo economico)
        '-----------------------------------------------------------------------
        Dim dSalir As Boolean = False

        Dim da As New OleDbDataAdapter
        ' The filter arguments only shape the SELECT, which Update never runs, so any values serve
        ' here.
        da = GetAdapterCriteriosValoracion(0, Nothing, 0, 0)


        Try
            ' The table is picked by the name of Tables(0). Rows are sent one at a time and
            ' accepted as each succeeds; no transaction is opened here, so rows written before a
            ' failing row stay written.
            da.Update(ds, ds.Tables(0).TableName)
            dSalir = True
        Catch ex As Exception
            ' The error is shown to the user and then absorbed, so the caller only sees False.
            MessageBox.Show(ex.Message)
        End Try

        Return dSalir
    End Function

    ''' <summary>
    ''' Same sentinel rules as the declarativas builder: tipo 0 and id_criterio 0 skip their
    ''' conditions, and lg_pago filters when it is 0 or more. No date condition is added here.
    ''' </summary>
    Private Function GetAdapterCriteriosValoracion(ByVal tipo As Integer, ByVal fecha As Date, Optional ByVal lg_pago As Integer = 0, Optional ByVal id_criterio As Integer = 0) As OleDbDataAdapter
        '-----------------------------------------------------------------------
        ' Devuelve el Adaptador de datos para la tabla PATCP_CRITERIOS_BARE
        '-----------------------------------------------------------------------

        Dim da As New OleDbDataAdapter

        Dim selectCmd As New OleDbCommand
        Dim insertCmd As New OleDbCommand
        Dim updateCmd As New OleDbCommand
        Dim deleteCmd As New OleDbCommand

        ' WHERE 1=1 lets each optional condition be appended with a leading AND.
        selectCmd.CommandText = "SELECT ID_CRITERIO, CD_APLICACION, CD_TIPO_SOLICITUD, CD_TIPO_PROYECTO, NU_AGNO, LG_PAGO, DS_CRITERIO " & _
                  "FROM PATCP_CRITERIOS_BARE WHERE 1=1"
        If tipo <> 0 Then
            selectCmd.CommandText = selectCmd.CommandText & " AND CD_TIPO_SOLICITUD= " & tipo
        End If
        If lg_pago >= 0 Then
            selectCmd.CommandText = selectCmd.CommandText & " AND LG_PAGO= " & lg_pago.ToString
        End If
        If id_criterio <> 0 Then
            selectCmd.CommandText = selectCmd.CommandText & " AND ID_CRITERIO= " & id_criterio.ToString
        End If
        selectCmd.CommandText = selectCmd.CommandText & " ORDER BY ID_CRITERIO"
        selectCmd.Connection = Me.conn


        ' The seven positional placeholders are filled by the seven parameters below in this
        ' column order, from each row's current values.
        insertCmd.CommandText = "INSERT INTO PATCP_CRITERIOS_BARE(ID_CRITERIO, CD_APLICACION, CD_TIPO_SOLICITUD, " & _
                  "CD_TIPO_PROYECTO, NU_AGNO, LG_PAGO, DS_CRITERIO) " & _
                  "VALUES (?, ?, ?, ?, ?, ?, ?)"
        insertCmd.Connection = Me.conn
        insertCmd.Parameters.Add(New OleDbParameter("ID_CRITERIO", OleDbType.Integer, 0, "ID_CRITERIO"))
        insertCmd.Parameters.Add(New OleDbParameter("CD_APLICACION", OleDbType.VarWChar, 0, "CD_APLICACION"))
        insertCmd.Parameters.Add(New OleDbParameter("CD_TIPO_SOLICITUD", OleDbType.Integer, 0, "CD_TIPO_SOLICITUD"))
        insertCmd.Parameters.Add(New OleDbParameter("CD_TIPO_PROYECTO", OleDbType.Integer, 0, "CD_TIPO_PROYECTO"))
        insertCmd.Parameters.Add(New OleDbParameter("NU_AGNO", OleDbType.Integer, 0, "NU_AGNO"))
        insertCmd.Parameters.Add(New OleDbParameter("LG_PAGO", OleDbType.Integer, 0, "LG_PAGO"))
        insertCmd.Parameters.Add(New OleDbParameter("DS_CRITERIO", OleDbType.VarWChar, 0, "DS_CRITERIO"))

        ' A modified row writes only CD_TIPO_SOLICITUD, DS_CRITERIO and ID_CRITERIO; other
        ' selected columns are not sent. The row is matched by its original ID and its original
        ' type, compared null-safely. If the type was changed elsewhere since the read, no row
        ' matches and Update raises a concurrency error.
        updateCmd.CommandText = "UPDATE PATCP_CRITERIOS_BARE SET " & _
                  "CD_TIPO_SOLICITUD = ?, DS_CRITERIO = ?,  " & _
                  "ID_CRITERIO = ? " & _
                  "WHERE (ID_CRITERIO = ?) AND (CD_TIPO_SOLICITUD = ? OR ? IS NULL AND " & _
                  "CD_TIPO_SOLICITUD IS NULL)"
        updateCmd.Connection = Me.conn
        updateCmd.Parameters.Add(New OleDbParameter("CD_TIPO_SOLICITUD", OleDbType.Integer, 0, "CD_TIPO_SOLICITUD"))
        updateCmd.Parameters.Add(New OleDbParameter("DS_CRITERIO", OleDbType.VarWChar, 0, "DS_CRITERIO"))
        updateCmd.Parameters.Add(New OleDbParameter("ID_CRITERIO", OleDbType.Integer, 0, "ID_CRITERIO"))
        ' Original values follow the three SET values. CD_TIPO_SOLICITUD appears twice because it
        ' fills both placeholders of the null-safe comparison, giving 3 + 3 = 6 parameters.
        updateCmd.Parameters.Add(New OleDbParameter("Original_ID_CRITERIO", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_CRITERIO", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New OleDbParameter("Original_CD_TIPO_SOLICITUD", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        updateCmd.Parameters.Add(New OleDbParameter("Original_CD_TIPO_SOLICITUD1", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))


        ' The delete checks only the original ID and type, so the row is removed even if its other
        ' columns changed since the read.
        deleteCmd.CommandText = "DELETE FROM PATCP_CRITERIOS_BARE WHERE (ID_CRITERIO = ?) AND " & _
        "(CD_TIPO_SOLICITUD = ? OR ? IS NULL AND " & _
        "CD_TIPO_SOLICITUD IS NULL) "


        deleteCmd.Connection = Me.conn
        ' These parameters fill the three placeholders in order: the ID, then the type twice for
        ' the null-safe comparison.
        deleteCmd.Parameters.Add(New OleDbParameter("Original_ID_CRITERIO", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_CRITERIO", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New OleDbParameter("Original_CD_TIPO_SOLICITUD", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        deleteCmd.Parameters.Add(New OleDbParameter("Original_CD_TIPO_SOLICITUD1", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_TIPO_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))

        da.SelectCommand = selectCmd
        da.InsertCommand = insertCmd
        da.UpdateCommand = updateCmd
        da.DeleteCommand = deleteCmd

        Return da

    End Function
    ''' <summary>
    ''' calculado defaults to -1 and, like tipo and decreto, is passed unchanged to the adapter
    ''' builder, which decides how each value filters. The result is a new DataSet with one filled
    ''' table.
    ''' </summary>
    Public Function ObtenerConceptosResumen(ByVal tipo As Integer, ByVal decreto As Integer, Optional ByVal calculado As Integer = -1) As DataSet
        '--------------------------------------------------
        ' Obtiene los conceptos del resumen económico
        '--------------------------------------------------
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter
        da = GetAdapterConceptosResumen(tipo, decreto, calculado)
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        ObtenerConceptosResumen = ds
    End Function

#End Region
End Class
