' Reads and saves request data through OleDbDataAdapter objects that all run on the class's shared
' conn connection. Each public Obtener method follows the same path: it gets an adapter from a
' GetAdapter helper, adds an empty table to a new DataSet, and fills the table at index 0 with the
' SELECT results. GuardarConstrucciones goes the other way: it builds a fresh adapter from the
' same idSolicitud and eco inputs and hands the pending changes of table 0 to Update.
' GetAdapterInfoTecnica builds its full adapter for PATCD_INFO_TECNICA in code, with positional ?
' parameters whose order must follow the SQL text exactly. Database errors during saving are
' caught and shown in a message box instead of being passed to the caller.
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class Solicitudes

#Region "Procedimientos Privados"
    ''' <summary>
    ''' Returns an adapter whose SELECT is limited to one request and, only when eco is 0 or 1, to
    ''' that LG_ECOLOGICO value. Any other eco, for example -1 or 2, leaves the flag unfiltered, so
    ''' every row of the request is loaded whatever its flag. The insert, update and delete commands
    ''' do not depend on eco and act on whatever rows the caller later passes to Update.
    ''' </summary>
    Private Function GetAdapterInfoTecnica(ByVal idSolicitud As Integer, ByVal eco As Integer) As OleDbDataAdapter
        Dim da As New OleDbDataAdapter()
        Dim command As New System.Data.OleDb.OleDbCommand()

        ' Crear instancias de los objetos Command
        Dim insertCommand As New OleDbCommand()
        Dim updateCommand As New OleDbCommand()
        Dim deleteCommand As New OleDbCommand()
        ' Asignar transacción a los objetos Command
        Me.AsignarTransaccion(insertCommand, updateCommand, deleteCommand)

        ' OleDb binds parameters by position, not by name. The order of the Parameters.Add calls
        ' on each command must therefore follow the order of the ? marks in its CommandText.
        command.CommandText = "SELECT FH_FASE_1_D, FH_FASE_1_H, FH_FASE_2_D, FH_FASE_2_H, FH_FASE_3_D, FH_FASE_3_H, FH_FASE_4_D, FH_FASE_4_H, FH_FASE_5_D, FH_FASE_5_H, FH_PRESUPUESTO, ID_SOLICITUD, LB_ASESORIA, LB_BENEFICIOS, LB_D_INV_P, LB_DESC_INSTALACION, LB_DESC_TECNICA, LB_JUSTIF_DOCUM, LB_PRESUPUESTO, LB_TRAZABILIDAD, LG_ECOLOGICO FROM PATCD_INFO_TECNICA WHERE (ID_SOLICITUD=?)"
        command.Connection = conn
        ' The id is bound as a fixed value now and is not read from a row. An adapter built for
        ' one idSolicitud only ever loads that request.
        command.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitud))

        ' Example: eco = 1 yields "... WHERE (ID_SOLICITUD=?) AND (LG_ECOLOGICO=?)" with two
        ' parameters. eco = 2 keeps only the ID_SOLICITUD condition and its single parameter.
        If eco = 0 Or eco = 1 Then
            ' The clause is appended after the ID_SOLICITUD parameter was added, so the parameter
            ' order still matches the order of the ? marks.
            command.CommandText &= " AND (LG_ECOLOGICO=?)"
            command.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", eco))
        End If

        ' The insert lists the same 21 columns as the SELECT, in the same order. Each parameter
        ' names its source column, so for an added row Update copies that row's current value into
        ' the matching ? mark.
        insertCommand.CommandText = "INSERT INTO PATCD_INFO_TECNICA(FH_FASE_1_D, FH_FASE_1_H, FH_FASE_2_D, FH_FASE_2_H, FH_FASE_3_D, FH_FASE_3_H, FH_FASE_4_D, FH_FASE_4_H, FH_FASE_5_D, FH_FASE_5_H, FH_PRESUPUESTO, ID_SOLICITUD, LB_ASESORIA, LB_BENEFICIOS, LB_D_INV_P, LB_DESC_INSTALACION, LB_DESC_TECNICA, LB_JUSTIF_DOCUM, LB_PRESUPUESTO, LB_TRAZABILIDAD, LG_ECOLOGICO) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        insertCommand.Connection = conn
        ' A size of 0 lets the provider take the length from the value. The last argument is the
        ' DataTable column the value is read from.
        insertCommand.Parameters.Add(New OleDbParameter("FH_FASE_1_D", OleDbType.DBDate, 0, "FH_FASE_1_D"))
        insertCommand.Parameters.Add(New OleDbParameter("FH_FASE_1_H", OleDbType.DBDate, 0, "FH_FASE_1_H"))
        insertCommand.Parameters.Add(New OleDbParameter("FH_FASE_2_D", OleDbType.DBDate, 0, "FH_FASE_2_D"))
        insertCommand.Parameters.Add(New OleDbParameter("FH_FASE_2_H", OleDbType.DBDate, 0, "FH_FASE_2_H"))
        insertCommand.Parameters.Add(New OleDbParameter("FH_FASE_3_D", OleDbType.DBDate, 0, "FH_FASE_3_D"))
        insertCommand.Parameters.Add(New OleDbParameter("FH_FASE_3_H", OleDbType.DBDate, 0, "FH_FASE_3_H"))
        insertCommand.Parameters.Add(New OleDbParameter("FH_FASE_4_D", OleDbType.DBDate, 0, "FH_FASE_4_D"))
        insertCommand.Parameters.Add(New OleDbParameter("FH_FASE_4_H", OleDbType.DBDate, 0, "FH_FASE_4_H"))
        insertCommand.Parameters.Add(New OleDbParameter("FH_FASE_5_D", OleDbType.DBDate, 0, "FH_FASE_5_D"))
        insertCommand.Parameters.Add(New OleDbParameter("FH_FASE_5_H", OleDbType.DBDate, 0, "FH_FASE_5_H"))
        insertCommand.Parameters.Add(New OleDbParameter("FH_PRESUPUESTO", OleDbType.DBDate, 0, "FH_PRESUPUESTO"))
        insertCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        insertCommand.Parameters.Add(New OleDbParameter("LB_ASESORIA", OleDbType.VarWChar, 0, "LB_ASESORIA"))
        insertCommand.Parameters.Add(New OleDbParameter("LB_BENEFICIOS", OleDbType.VarWChar, 0, "LB_BENEFICIOS"))
        insertCommand.Parameters.Add(New OleDbParameter("LB_D_INV_P", OleDbType.VarWChar, 0, "LB_D_INV_P"))
        insertCommand.Parameters.Add(New OleDbParameter("LB_DESC_INSTALACION", OleDbType.VarWChar, 0, "LB_DESC_INSTALACION"))
        insertCommand.Parameters.Add(New OleDbParameter("LB_DESC_TECNICA", OleDbType.VarWChar, 0, "LB_DESC_TECNICA"))
        insertCommand.Parameters.Add(New OleDbParameter("LB_JUSTIF_DOCUM", OleDbType.VarWChar, 0, "LB_JUSTIF_DOCUM"))
        insertCommand.Parameters.Add(New OleDbParameter("LB_PRESUPUESTO", OleDbType.VarWChar, 0, "LB_PRESUPUESTO"))
        insertCommand.Parameters.Add(New OleDbParameter("LB_TRAZABILIDAD", OleDbType.VarWChar, 0, "LB_TRAZABILIDAD"))
        ' LG_ECOLOGICO is sent as SmallInt. It is the same column the eco filter of the SELECT
        ' compares against.
        insertCommand.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        ' Uses optimistic concurrency: a row is only updated if ID_SOLICITUD, LG_ECOLOGICO and all
        ' eleven date columns still hold the values originally read. The eight LB_ text columns
        ' are not compared, so another user's change to those columns alone is overwritten. When
        ' no row matches, DataAdapter.Update treats the zero affected-row count as a concurrency
        ' violation and throws DBConcurrencyException.
        updateCommand.CommandText = "UPDATE PATCD_INFO_TECNICA SET FH_FASE_1_D = ?, FH_FASE_1_H = ?, FH_FASE_2_D = ?, FH_FASE_2_H = ?, FH_FASE_3_D = ?, FH_FASE_3_H = ?, FH_FASE_4_D = ?, FH_FASE_4_H = ?, FH_FASE_5_D = ?, FH_FASE_5_H = ?, FH_PRESUPUESTO = ?, ID_SOLICITUD = ?, LB_ASESORIA = ?, LB_BENEFICIOS = ?, LB_D_INV_P = ?, LB_DESC_INSTALACION = ?, LB_DESC_TECNICA = ?, LB_JUSTIF_DOCUM = ?, LB_PRESUPUESTO = ?, LB_TRAZABILIDAD = ?, LG_ECOLOGICO = ? WHERE (ID_SOLICITUD = ?) AND (LG_ECOLOGICO = ?) AND (FH_FASE_1_D = ? OR ? IS NULL AND FH_FASE_1_D IS NULL) AND (FH_FASE_1_H = ? OR ? IS NULL AND FH_FASE_1_H IS NULL) AND (FH_FASE_2_D = ? OR ? IS NULL AND FH_FASE_2_D IS NULL) AND (FH_FASE_2_H = ? OR ? IS NULL AND FH_FASE_2_H IS NULL) AND (FH_FASE_3_D = ? OR ? IS NULL AND FH_FASE_3_D IS NULL) AND (FH_FASE_3_H = ? OR ? IS NULL AND FH_FASE_3_H IS NULL) AND (FH_FASE_4_D = ? OR ? IS NULL AND FH_FASE_4_D IS NULL) AND (FH_FASE_4_H = ? OR ? IS NULL AND FH_FASE_4_H IS NULL) AND (FH_FASE_5_D = ? OR ? IS NULL AND FH_FASE_5_D IS NULL) AND (FH_FASE_5_H = ? OR ? IS NULL AND FH_FASE_5_H IS NULL) AND (FH_PRESUPUESTO = ? OR ? IS NULL AND FH_PRESUPUESTO IS NULL)"
        updateCommand.Connection = conn
        ' The first 21 parameters fill the SET list. With no DataRowVersion given, they take the
        ' row's current values.
        updateCommand.Parameters.Add(New OleDbParameter("FH_FASE_1_D", OleDbType.DBDate, 0, "FH_FASE_1_D"))
        updateCommand.Parameters.Add(New OleDbParameter("FH_FASE_1_H", OleDbType.DBDate, 0, "FH_FASE_1_H"))
        updateCommand.Parameters.Add(New OleDbParameter("FH_FASE_2_D", OleDbType.DBDate, 0, "FH_FASE_2_D"))
        updateCommand.Parameters.Add(New OleDbParameter("FH_FASE_2_H", OleDbType.DBDate, 0, "FH_FASE_2_H"))
        updateCommand.Parameters.Add(New OleDbParameter("FH_FASE_3_D", OleDbType.DBDate, 0, "FH_FASE_3_D"))
        updateCommand.Parameters.Add(New OleDbParameter("FH_FASE_3_H", OleDbType.DBDate, 0, "FH_FASE_3_H"))
        updateCommand.Parameters.Add(New OleDbParameter("FH_FASE_4_D", OleDbType.DBDate, 0, "FH_FASE_4_D"))
        updateCommand.Parameters.Add(New OleDbParameter("FH_FASE_4_H", OleDbType.DBDate, 0, "FH_FASE_4_H"))
        updateCommand.Parameters.Add(New OleDbParameter("FH_FASE_5_D", OleDbType.DBDate, 0, "FH_FASE_5_D"))
        updateCommand.Parameters.Add(New OleDbParameter("FH_FASE_5_H", OleDbType.DBDate, 0, "FH_FASE_5_H"))
        updateCommand.Parameters.Add(New OleDbParameter("FH_PRESUPUESTO", OleDbType.DBDate, 0, "FH_PRESUPUESTO"))
        ' ID_SOLICITUD and LG_ECOLOGICO are also in SET, so editing them in the row changes them
        ' in the database. The WHERE clause still finds the record by their original values.
        updateCommand.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        updateCommand.Parameters.Add(New OleDbParameter("LB_ASESORIA", OleDbType.VarWChar, 0, "LB_ASESORIA"))
        updateCommand.Parameters.Add(New OleDbParameter("LB_BENEFICIOS", OleDbType.VarWChar, 0, "LB_BENEFICIOS"))
        updateCommand.Parameters.Add(New OleDbParameter("LB_D_INV_P", OleDbType.VarWChar, 0, "LB_D_INV_P"))
        updateCommand.Parameters.Add(New OleDbParameter("LB_DESC_INSTALACION", OleDbType.VarWChar, 0, "LB_DESC_INSTALACION"))
        updateCommand.Parameters.Add(New OleDbParameter("LB_DESC_TECNICA", OleDbType.VarWChar, 0, "LB_DESC_TECNICA"))
        updateCommand.Parameters.Add(New OleDbParameter("LB_JUSTIF_DOCUM", OleDbType.VarWChar, 0, "LB_JUSTIF_DOCUM"))
        updateCommand.Parameters.Add(New OleDbParameter("LB_PRESUPUESTO", OleDbType.VarWChar, 0, "LB_PRESUPUESTO"))
        updateCommand.Parameters.Add(New OleDbParameter("LB_TRAZABILIDAD", OleDbType.VarWChar, 0, "LB_TRAZABILIDAD"))
        updateCommand.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        ' From here on, every parameter feeds the WHERE clause and reads DataRowVersion.Original:
        ' the values as loaded or as last accepted, not as edited.
        updateCommand.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICO", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", System.Data.DataRowVersion.Original, Nothing))
        ' Each nullable date needs two parameters from the same source column, because its test
        ' uses two ? marks. If the original FH_FASE_1_D is null, both get DBNull: "FH_FASE_1_D =
        ' NULL" is unknown, but "NULL IS NULL AND FH_FASE_1_D IS NULL" is true while the column is
        ' still null. If the original is a date, the equality branch decides and the null branch
        ' is false.
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_1_D", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_1_D", System.Data.DataRowVersion.Original, Nothing))
        ' The trailing 1 only keeps the parameter names distinct. It carries the same original
        ' FH_FASE_1_D value as the parameter above.
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_1_D1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_1_D", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_1_H", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_1_H", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_1_H1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_1_H", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_2_D", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_2_D", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_2_D1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_2_D", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_2_H", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_2_H", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_2_H1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_2_H", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_3_D", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_3_D", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_3_D1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_3_D", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_3_H", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_3_H", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_3_H1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_3_H", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_4_D", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_4_D", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_4_D1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_4_D", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_4_H", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_4_H", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_4_H1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_4_H", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_5_D", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_5_D", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_5_D1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_5_D", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_5_H", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_5_H", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_5_H1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_5_H", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_PRESUPUESTO", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_PRESUPUESTO", System.Data.DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_FH_PRESUPUESTO1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_PRESUPUESTO", System.Data.DataRowVersion.Original, Nothing))
        ' The delete uses the same WHERE clause as the update. A row removed from the DataTable is
        ' only deleted in the database if none of the compared columns changed meanwhile;
        ' otherwise Update raises the same concurrency error.
        deleteCommand.CommandText = "DELETE FROM PATCD_INFO_TECNICA WHERE (ID_SOLICITUD = ?) AND (LG_ECOLOGICO = ?) AND (FH_FASE_1_D = ? OR ? IS NULL AND FH_FASE_1_D IS NULL) AND (FH_FASE_1_H = ? OR ? IS NULL AND FH_FASE_1_H IS NULL) AND (FH_FASE_2_D = ? OR ? IS NULL AND FH_FASE_2_D IS NULL) AND (FH_FASE_2_H = ? OR ? IS NULL AND FH_FASE_2_H IS NULL) AND (FH_FASE_3_D = ? OR ? IS NULL AND FH_FASE_3_D IS NULL) AND (FH_FASE_3_H = ? OR ? IS NULL AND FH_FASE_3_H IS NULL) AND (FH_FASE_4_D = ? OR ? IS NULL AND FH_FASE_4_D IS NULL) AND (FH_FASE_4_H = ? OR ? IS NULL AND FH_FASE_4_H IS NULL) AND (FH_FASE_5_D = ? OR ? IS NULL AND FH_FASE_5_D IS NULL) AND (FH_FASE_5_H = ? OR ? IS NULL AND FH_FASE_5_H IS NULL) AND (FH_PRESUPUESTO = ? OR ? IS NULL AND FH_PRESUPUESTO IS NULL)"
        deleteCommand.Connection = conn
        ' The delete has no current-value parameters. All 24 are Original versions: one each for
        ' ID_SOLICITUD and LG_ECOLOGICO, plus a pair for each of the 11 dates, in the order of the
        ' ? marks.
        deleteCommand.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_LG_ECOLOGICO", OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_1_D", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_1_D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_1_D1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_1_D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_1_H", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_1_H", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_1_H1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_1_H", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_2_D", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_2_D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_2_D1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_2_D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_2_H", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_2_H", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_2_H1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_2_H", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_3_D", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_3_D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_3_D1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_3_D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_3_H", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_3_H", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_3_H1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_3_H", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_4_D", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_4_D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_4_D1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_4_D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_4_H", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_4_H", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_4_H1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_4_H", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_5_D", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_5_D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_5_D1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_5_D", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_5_H", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_5_H", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_FASE_5_H1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_FASE_5_H", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_PRESUPUESTO", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_PRESUPUESTO", System.Data.DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_FH_PRESUPUESTO1", OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FH_PRESUPUESTO", System.Data.DataRowVersion.Original, Nothing))
        ' The adapter only holds the commands; nothing is executed until the caller runs Fill or
        ' Update. Both open conn themselves if it is closed and close it again afterwards.
        da.DeleteCommand = deleteCommand
        da.InsertCommand = insertCommand
        da.SelectCommand = command
        da.UpdateCommand = updateCommand

        Return da
    End Function

#End Region

#Region "Épigrafes trabajo"

    ''' <summary>
    ''' Returns a new DataSet with one table filled by the adapter from GetAdapterEpigrafesTrabajo.
    ''' Tables.Add() gives that table a default name, because none is passed.
    ''' </summary>
    Public Function ObtenerEpigrafesTrabajo() As DataSet
        Dim ds As New DataSet()
        Dim da As New OleDbDataAdapter()
        da = Me.GetAdapterEpigrafesTrabajo()
        ds.Tables.Add()
        ' Fill creates the columns from the query's schema and appends one DataRow per result row.
        ' If the query returns nothing, the table stays in the DataSet with no rows.
        da.Fill(ds.Tables(0))
        Return ds
    End Function

#End Region

#Region "Construcciones"

    ''' <summary>
    ''' Loads rows for one request into a new typed dsConstrucciones. eco arrives as a Decimal and
    ''' is passed unchanged to GetAdapterConstrucciones, which decides how it is used.
    ''' </summary>
    Public Function ObtenerConstrucciones(ByVal idSolicitud As Integer, ByVal eco As Decimal) As BOL.dsConstrucciones
        Dim ds As New BOL.dsConstrucciones()
        Dim da As New OleDbDataAdapter()
        da = Me.GetAdapterConstrucciones(idSolicitud, eco)
        ' Tables.Add() appends a table at the end of the collection. Fill targets Tables(0), which
        ' is this new table only when the typed DataSet brings no tables of its own.
        ds.Tables.Add()
        ' Fill marks the loaded rows as Unchanged. A later save therefore sends only the rows the
        ' caller adds, edits or deletes.
        da.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Same steps as ObtenerConstrucciones, but uses the adapter from GetAdapterConstruccionesWord,
    ''' so the shape of the rows depends on that adapter's SELECT. GuardarConstrucciones always
    ''' saves through GetAdapterConstrucciones, whichever method filled the DataSet.
    ''' </summary>
    Public Function ObtenerConstruccionesWord(ByVal idSolicitud As Integer, ByVal eco As Decimal) As BOL.dsConstrucciones
        Dim ds As New BOL.dsConstrucciones()
        Dim da As New OleDbDataAdapter()
        da = Me.GetAdapterConstruccionesWord(idSolicitud, eco)
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Writes the pending changes in table 0 of ds back to the database. Returns True only when
    ''' Update finishes without an exception. The adapter is rebuilt from idSolicitud and eco, the
    ''' same inputs ObtenerConstrucciones takes. Its SELECT is not run here; only the commands for
    ''' changed rows are used.
    ''' </summary>
    Public Function GuardarConstrucciones(ByVal ds As BOL.dsConstrucciones, ByVal idSolicitud As Integer, ByVal eco As Decimal) As Boolean
        Dim blnResult As Boolean = False
        Dim da As New OleDbDataAdapter()
        ' Update sends only rows whose RowState is Added, Modified or Deleted. Unchanged rows
        ' cause no database call.
        da = Me.GetAdapterConstrucciones(idSolicitud, eco)
        Try
            ' The name of Tables(0) is passed as srcTable, so Update works on that table alone.
            ' Rows are sent in order and processing stops at the first error. Rows already sent
            ' are not undone by this method, even though it then returns False.
            da.Update(ds, ds.Tables(0).TableName)
            blnResult = True
        Catch ex As Exception
            ' Any failure is shown to the user in a message box and not rethrown, including a
            ' DBConcurrencyException when a row's original values no longer match. Callers only
            ' see the False result.
            MessageBox.Show(ex.Message)
        End Try
        ' False is returned only after a caught exception. If ds has no pending changes, Update
        ' does nothing and the result is True.
        Return blnResult
    End Function
#End Region

End Class
