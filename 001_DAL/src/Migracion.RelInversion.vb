' Moves rows between an OleDb database and typed datasets for four groups: PATCR_REL_INVERSION,
' PATCD_ALEGACIONES, PATCR_BAREMA_SOL and the Justificante lists. Each group pairs an Obtener
' function, which builds an adapter and fills the dataset's first table, with a Guardar function,
' which builds a fresh adapter and sends that table's pending inserts, updates and deletes back.
' The adapter builders defined here attach every command to the conn member and bind parameters by
' position, so each Parameters.Add order must match the order of the ? marks in its SQL. Save
' failures are shown in a message box and returned as False rather than thrown.
Option Strict Off
Imports System.Data.OleDb
Imports System.Windows.Forms
Partial Public Class Migracion

#Region "MIGRACION RELACIÓN CONCEPTOS Y DESCRIPCIÓN ACTUACIONES"

#Region "METODOS PUBLICOS"

    ''' <summary>
    ''' Returns every PATCR_REL_INVERSION row ordered by ID_DESC_INVERSION. Tables.Add appends an
    ''' unnamed table at the end, so Tables(0) is that new table only when the dataset starts with
    ''' no tables; otherwise the fill goes into the dataset's existing first table.
    ''' </summary>
    Public Function ObtenerRelInversion() As BOL.dsRelInversion
        Dim ds As New BOL.dsRelInversion
        Dim ad As New OleDbDataAdapter
        ad = GetAdapterRelInversion()
        ds.Tables.Add()
        ad.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Pushes the pending changes of the table named like ds.Tables(0) through a new adapter: added
    ''' rows run the insert, modified rows the update and deleted rows the delete. On any exception
    ''' the message is shown and False comes back. No transaction wraps the call, so rows written
    ''' before the failing row stay written.
    ''' </summary>
    Public Function GuardarRelInversion(ByVal ds As BOL.dsRelInversion) As Boolean
        Dim resultado As Boolean = False
        Dim ad As New OleDbDataAdapter
        ad = GetAdapterRelInversion()
        Try
            ' Unchanged rows produce no command, and each row that is written has its changes
            ' accepted, so a second save of the same dataset sends nothing for it.
            ad.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function

#End Region

#Region "METODOS PRIVADOS"

    ''' <summary>
    ''' A new adapter and four new commands are built on each call and nothing is cached, so Obtener
    ''' and Guardar never share command objects, only the conn connection.
    ''' </summary>
    Private Function GetAdapterRelInversion() As OleDbDataAdapter
        Dim Adaptador As New OleDbDataAdapter
        Dim ComSelect As New OleDbCommand
        Dim ComInsert As New OleDbCommand
        Dim ComUpdate As New OleDbCommand
        Dim ComDelete As New OleDbCommand

        ComSelect.CommandText = "SELECT ID_REL_INVERSION, ID_DESC_INVERSION, ID_SOLICITUD, ID_CONCEPTO, LG_ECOLOGICO FROM PATCR_REL_INVERSION"
        ComSelect.Connection = conn
        ComSelect.CommandText &= " ORDER BY ID_DESC_INVERSION"

        ComInsert.CommandText = "INSERT INTO PATCR_REL_INVERSION(ID_REL_INVERSION, ID_DESC_INVERSION, ID_SOLICITUD, ID_CONCEPTO, LG_ECOLOGICO) VALUES (?, ?, ?, ?, ?)"
        ComInsert.Connection = conn
        ComInsert.Parameters.Add(New OleDbParameter("ID_REL_INVERSION", OleDbType.Integer, 0, "ID_REL_INVERSION"))
        ComInsert.Parameters.Add(New OleDbParameter("ID_DESC_INVERSION", OleDbType.Integer, 0, "ID_DESC_INVERSION"))
        ComInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        ComInsert.Parameters.Add(New OleDbParameter("ID_CONCEPTO", OleDbType.Double, 0, "ID_CONCEPTO"))
        ComInsert.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))

        ComUpdate.CommandText = "UPDATE PATCR_REL_INVERSION SET ID_REL_INVERSION = ?, ID_DESC_INVERSION = ?, ID_SOLICITUD = ?, ID_CONCEPTO = ?, LG_ECOLOGICO = ? " & _
                                                    " WHERE (ID_REL_INVERSION = ?)"
        ComUpdate.Connection = conn
        ' The first five parameters fill the SET list in order. The sixth reads the Original
        ' version of ID_REL_INVERSION, so a key edited in the dataset from 10 to 12 runs WHERE
        ' ID_REL_INVERSION = 10 and stores 12.
        ComUpdate.Parameters.Add(New OleDbParameter("ID_REL_INVERSION", OleDbType.Integer, 0, "ID_REL_INVERSION"))
        ComUpdate.Parameters.Add(New OleDbParameter("ID_DESC_INVERSION", OleDbType.Integer, 0, "ID_DESC_INVERSION"))
        ComUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        ComUpdate.Parameters.Add(New OleDbParameter("ID_CONCEPTO", OleDbType.Double, 0, "ID_CONCEPTO"))
        ComUpdate.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        ComUpdate.Parameters.Add(New OleDbParameter("Original_ID_REL_INVERSION", OleDbType.Integer, 0, ParameterDirection.Input, _
          False, CType(0, Byte), CType(0, Byte), "ID_REL_INVERSION", DataRowVersion.Original, Nothing))

        ComDelete.CommandText = "DELETE FROM PATCR_REL_INVERSION WHERE (ID_REL_INVERSION = ?) "
        ComDelete.Connection = conn
        ' Only the original key is matched. When no stored row has that key, zero rows are
        ' affected and Update raises a concurrency error, which GuardarRelInversion turns into a
        ' message and False.
        ComDelete.Parameters.Add(New OleDbParameter("Original_ID_REL_INVERSION", OleDbType.Integer, 0, ParameterDirection.Input, _
            False, CType(0, Byte), CType(0, Byte), "ID_REL_INVERSION", DataRowVersion.Original, Nothing))

        Adaptador.DeleteCommand = ComDelete
        Adaptador.InsertCommand = ComInsert
        Adaptador.SelectCommand = ComSelect
        Adaptador.UpdateCommand = ComUpdate
        Return Adaptador
    End Function

#End Region

#End Region

#Region "MIGRACION ALEGACIONES"

#Region "METODOS PUBLICOS"

    ''' <summary>
    ''' Same fill pattern as ObtenerRelInversion. The columns read depend on the version test in
    ''' GetAdapterAlegaciones, while the table always gets an ID_EXPEDIENTE column.
    ''' </summary>
    Public Function ObtenerAlegaciones() As BOL.dsAlegaciones
        Dim ds As New BOL.dsAlegaciones
        Dim ad As New OleDbDataAdapter
        ad = GetAdapterAlegaciones()
        ds.Tables.Add()
        ad.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Returns False after showing the message when any insert, update or delete fails, including a
    ''' delete or update that matches no row under the original key pair.
    ''' </summary>
    Public Function GuardarAlegaciones(ByVal ds As BOL.dsAlegaciones) As Boolean
        Dim resultado As Boolean = False
        Dim ad As New OleDbDataAdapter
        ad = GetAdapterAlegaciones()
        Try
            ad.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function

#End Region

#Region "METODOS PRIVADOS"

    Private Function GetAdapterAlegaciones() As OleDbDataAdapter
        Dim Adaptador As New OleDbDataAdapter
        Dim ComSelect As New OleDbCommand
        Dim ComInsert As New OleDbCommand
        Dim ComUpdate As New OleDbCommand
        Dim ComDelete As New OleDbCommand
        Dim PrimerDigito As Integer
        Dim SegundoDigito As Integer

        ' Worked cases for the test below: first and second digits 9 and 0 read the real column,
        ' as do 8 and 8; 8 and 7, or 7 and 9, take the else branch.
        PrimerDigito = ObtenerPrimerDigitoVersion(Version)
        SegundoDigito = ObtenerSegundoDigitoVersion(Version)
        ' Only the select text depends on these digits; insert, update and delete always name
        ' ID_EXPEDIENTE. When the first digit is above 8, or is 8 and the second is at least 8, the
        ' real column is read.
        If PrimerDigito > 8 OrElse (PrimerDigito = 8 AndAlso SegundoDigito >= 8) Then
            ComSelect.CommandText = "SELECT ID_SOLICITUD, TX_PROYECTO, CD_CONCEDIDA, LG_ACEPTA, TX_ALEGACIONES, ID_EXPEDIENTE " & _
                                    " FROM PATCD_ALEGACIONES"
        Else
            ' With an older version, a constant stands in for ID_EXPEDIENTE so the filled table
            ' keeps the same columns.
            ComSelect.CommandText = "SELECT ID_SOLICITUD, TX_PROYECTO, CD_CONCEDIDA, LG_ACEPTA, TX_ALEGACIONES, """" as ID_EXPEDIENTE " & _
                                    " FROM PATCD_ALEGACIONES"
        End If
        ComSelect.Connection = conn

        ComInsert.CommandText = "INSERT INTO PATCD_ALEGACIONES(ID_SOLICITUD, TX_PROYECTO, CD_CONCEDIDA, LG_ACEPTA, TX_ALEGACIONES, ID_EXPEDIENTE) VALUES (?, ?, ?, ?, ?, ?)"
        ComInsert.Connection = conn
        ' Parameter order follows the INSERT column list exactly, with ID_EXPEDIENTE last to match
        ' the sixth ? mark.
        ComInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        ComInsert.Parameters.Add(New OleDbParameter("TX_PROYECTO", OleDbType.VarWChar, 0, "TX_PROYECTO"))
        ComInsert.Parameters.Add(New OleDbParameter("CD_CONCEDIDA", OleDbType.SmallInt, 0, "CD_CONCEDIDA"))
        ComInsert.Parameters.Add(New OleDbParameter("LG_ACEPTA", OleDbType.SmallInt, 0, "LG_ACEPTA"))
        ComInsert.Parameters.Add(New OleDbParameter("TX_ALEGACIONES", OleDbType.VarWChar, 0, "TX_ALEGACIONES"))
        ComInsert.Parameters.Add(New OleDbParameter("ID_EXPEDIENTE", OleDbType.VarWChar, 0, "ID_EXPEDIENTE"))

        ' The row is located by its original ID_SOLICITUD and TX_PROYECTO, the key the delete uses.
        ComUpdate.CommandText = "UPDATE PATCD_ALEGACIONES SET ID_SOLICITUD = ?, TX_PROYECTO = ?, CD_CONCEDIDA = ?, LG_ACEPTA = ?, TX_ALEGACIONES = ?, ID_EXPEDIENTE = ?" & _
                                " WHERE (ID_SOLICITUD = ?) AND (TX_PROYECTO = ?) "
        ComUpdate.Connection = conn
        ComUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        ComUpdate.Parameters.Add(New OleDbParameter("TX_PROYECTO", OleDbType.VarWChar, 0, "TX_PROYECTO"))
        ComUpdate.Parameters.Add(New OleDbParameter("CD_CONCEDIDA", OleDbType.SmallInt, 0, "CD_CONCEDIDA"))
        ComUpdate.Parameters.Add(New OleDbParameter("LG_ACEPTA", OleDbType.SmallInt, 0, "LG_ACEPTA"))
        ComUpdate.Parameters.Add(New OleDbParameter("TX_ALEGACIONES", OleDbType.VarWChar, 0, "TX_ALEGACIONES"))
        ComUpdate.Parameters.Add(New OleDbParameter("ID_EXPEDIENTE", OleDbType.VarWChar, 0, "ID_EXPEDIENTE"))
        ' The seventh and eighth parameters read the Original row versions. A TX_PROYECTO edited
        ' in the dataset therefore still finds the row stored under the old pair and renames it in
        ' the SET.
        ComUpdate.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, _
            False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        ComUpdate.Parameters.Add(New OleDbParameter("Original_TX_PROYECTO", OleDbType.VarWChar, 0, ParameterDirection.Input, _
            False, CType(0, Byte), CType(0, Byte), "TX_PROYECTO", DataRowVersion.Original, Nothing))

        ' If the original TX_PROYECTO changed in the database after reading, nothing is deleted and
        ' the save reports a concurrency error.
        ComDelete.CommandText = "DELETE FROM PATCD_ALEGACIONES WHERE (ID_SOLICITUD = ?) AND (TX_PROYECTO = ?) "
        ComDelete.Connection = conn
        ' Order matches the WHERE: original ID_SOLICITUD first, then original TX_PROYECTO.
        ComDelete.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, _
          False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        ComDelete.Parameters.Add(New OleDbParameter("Original_TX_PROYECTO", OleDbType.VarWChar, 0, ParameterDirection.Input, _
          False, CType(0, Byte), CType(0, Byte), "TX_PROYECTO", DataRowVersion.Original, Nothing))

        Adaptador.DeleteCommand = ComDelete
        Adaptador.InsertCommand = ComInsert
        Adaptador.SelectCommand = ComSelect
        Adaptador.UpdateCommand = ComUpdate
        Return Adaptador
    End Function

#End Region

#End Region

#Region "MIGRACION BAREMA EVALUACION"

#Region "METODOS PUBLICOS"

    ''' <summary>
    ''' Returns every PATCR_BAREMA_SOL row ordered by ID_SOLICITUD and then ID_CRITERIO. NU_PUNTOS
    ''' values are normalized by the select, so the dataset never holds the raw stored value when it
    ''' is Null or not positive.
    ''' </summary>
    Public Function ObtenerDatosCriteriosValoracion() As BOL.DsBaremaSol
        Dim Adaptador As New OleDbDataAdapter
        Dim ds As New BOL.DsBaremaSol
        Adaptador = GetAdapterDatosCriteriosValoracion()
        ds.Tables.Add()
        Adaptador.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Same save pattern as the other Guardar functions. A delete whose original values no longer
    ''' match the stored row makes Update fail, which yields the message and False.
    ''' </summary>
    Public Function GuardarDatosCriteriosValoracion(ByVal ds As BOL.DsBaremaSol) As Boolean
        Dim resultado As Boolean = False
        Dim ad As New OleDbDataAdapter
        ad = GetAdapterDatosCriteriosValoracion()
        Try
            ad.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function

#End Region
#Region "METODOS PRIVADOS"

    Private Function GetAdapterDatosCriteriosValoracion() As OleDbDataAdapter
        Dim Adaptador As New OleDbDataAdapter
        Dim ComSelect As New OleDbCommand
        Dim ComInsert As New OleDbCommand
        Dim ComUpdate As New OleDbCommand
        Dim ComDelete As New OleDbCommand

        ' The iif turns any NU_PUNTOS that is not above zero into 0.00. A stored 3.5 reads as 3.5,
        ' while -1 or Null reads as 0.00, because a Null comparison counts as false. The vbCr only
        ' adds a line break inside the SQL text.
        ComSelect.CommandText = "SELECT ID_SOLICITUD, ID_CRITERIO, LG_CRITERIO, " & _
                        "  iif( NU_PUNTOS > 0, NU_PUNTOS, 0.00)   as NU_PUNTOS " & vbCr & _
                         " FROM PATCR_BAREMA_SOL "
        ComSelect.Connection = conn
        ComSelect.CommandText &= " ORDER BY ID_SOLICITUD, ID_CRITERIO"

        ComInsert.CommandText = "INSERT INTO PATCR_BAREMA_SOL(ID_SOLICITUD, ID_CRITERIO, LG_CRITERIO, NU_PUNTOS) VALUES (?, ?, ?, ?)"
        ComInsert.Connection = conn
        ComInsert.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        ComInsert.Parameters.Add(New OleDbParameter("ID_CRITERIO", OleDbType.Integer, 0, "ID_CRITERIO"))
        ComInsert.Parameters.Add(New OleDbParameter("LG_CRITERIO", OleDbType.Integer, 0, "LG_CRITERIO"))
        ComInsert.Parameters.Add(New OleDbParameter("NU_PUNTOS", OleDbType.Double, 0, "NU_PUNTOS"))

        ComUpdate.CommandText = "UPDATE PATCR_BAREMA_SOL SET ID_SOLICITUD = ?, ID_CRITERIO = ?, LG_CRITERIO = ?, NU_PUNTOS = ?" & _
                    " WHERE (ID_SOLICITUD = ?) AND (ID_CRITERIO = ?)"
        ComUpdate.Connection = conn
        ComUpdate.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        ComUpdate.Parameters.Add(New OleDbParameter("ID_CRITERIO", OleDbType.Integer, 0, "ID_CRITERIO"))
        ComUpdate.Parameters.Add(New OleDbParameter("LG_CRITERIO", OleDbType.Integer, 0, "LG_CRITERIO"))
        ComUpdate.Parameters.Add(New OleDbParameter("NU_PUNTOS", OleDbType.Double, 0, "NU_PUNTOS"))

        ' Positions five and six supply the WHERE with the row's original ID_SOLICITUD and
        ' ID_CRITERIO, so a criterion row whose key pair was edited is still found under its old
        ' values.
        ComUpdate.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, _
            False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        ComUpdate.Parameters.Add(New OleDbParameter("Original_ID_CRITERIO", OleDbType.Integer, 0, ParameterDirection.Input, _
            False, CType(0, Byte), CType(0, Byte), "ID_CRITERIO", DataRowVersion.Original, Nothing))
        ComUpdate.Parameters.Add(New OleDbParameter("Original_LG_CRITERIO", OleDbType.Integer, 0, ParameterDirection.Input, _
           False, CType(0, Byte), CType(0, Byte), "LG_CRITERIO", DataRowVersion.Original, Nothing))
        ComUpdate.Parameters.Add(New OleDbParameter("Original_LG_CRITERIO1", OleDbType.Integer, 0, ParameterDirection.Input, _
           False, CType(0, Byte), CType(0, Byte), "LG_CRITERIO", DataRowVersion.Original, Nothing))
        ComUpdate.Parameters.Add(New OleDbParameter("Original_NU_PUNTOS", OleDbType.Double, 0, ParameterDirection.Input, _
           False, CType(0, Byte), CType(0, Byte), "NU_PUNTOS", DataRowVersion.Original, Nothing))


        ' A row is deleted only while the stored row still matches every original value read.
        ' LG_CRITERIO matches by equality or, through the second LG parameter, when both the
        ' original and the stored value are Null. Points are compared through the same iif the
        ' select uses, so a stored Null that was read as 0.00 still equals an original of 0.00.
        ' Any mismatch deletes nothing, and Update raises a concurrency error.
        ComDelete.CommandText = "DELETE FROM PATCR_BAREMA_SOL WHERE (ID_SOLICITUD = ?) AND (ID_CRITERIO = ?) " & _
                                " AND (LG_CRITERIO = ? OR ? IS NULL AND LG_CRITERIO IS NULL) AND (iif( NU_PUNTOS > 0, NU_PUNTOS, 0.00) = ?) "
        ComDelete.Connection = conn
        ComDelete.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, ParameterDirection.Input, _
            False, CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", DataRowVersion.Original, Nothing))
        ComDelete.Parameters.Add(New OleDbParameter("Original_ID_CRITERIO", OleDbType.Integer, 0, ParameterDirection.Input, _
            False, CType(0, Byte), CType(0, Byte), "ID_CRITERIO", DataRowVersion.Original, Nothing))
        ' Two parameters carry the same original LG_CRITERIO because the WHERE uses it twice: once
        ' in the equality test and once in the IS NULL test, filling the third and fourth ? marks.
        ComDelete.Parameters.Add(New OleDbParameter("Original_LG_CRITERIO", OleDbType.Integer, 0, ParameterDirection.Input, _
            False, CType(0, Byte), CType(0, Byte), "LG_CRITERIO", DataRowVersion.Original, Nothing))
        ComDelete.Parameters.Add(New OleDbParameter("Original_LG_CRITERIO1", OleDbType.Integer, 0, ParameterDirection.Input, _
            False, CType(0, Byte), CType(0, Byte), "LG_CRITERIO", DataRowVersion.Original, Nothing))
        ' The fifth ? mark compares against the original points value as read, meaning the value
        ' after the select's iif mapping.
        ComDelete.Parameters.Add(New OleDbParameter("Original_NU_PUNTOS", OleDbType.Double, 0, ParameterDirection.Input, _
            False, CType(0, Byte), CType(0, Byte), "NU_PUNTOS", DataRowVersion.Original, Nothing))

        Adaptador.DeleteCommand = ComDelete
        Adaptador.InsertCommand = ComInsert
        Adaptador.SelectCommand = ComSelect
        Adaptador.UpdateCommand = ComUpdate
        Return Adaptador
    End Function

#End Region
#End Region

    ''' <summary>
    ''' Fills the first table of a dsListasJustificante with the adapter from
    ''' GetAdapterListasJustificante. It follows the same Tables.Add and Tables(0) pattern as the
    ''' other Obtener functions, with the same caveat about which table receives the rows.
    ''' </summary>
    Public Function ObtenerListasJustificante() As BOL.dsListasJustificante
        Dim ds As New BOL.dsListasJustificante
        Dim ad As New OleDbDataAdapter
        ad = GetAdapterListasJustificante()
        ds.Tables.Add()
        ad.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Sends the pending changes of the table named like ds.Tables(0). Any exception is shown in a
    ''' message box and reported as False, and rows written before the failure stay written.
    ''' </summary>
    Public Function GuardarListasJustificante(ByVal ds As BOL.dsListasJustificante) As Boolean
        Dim resultado As Boolean = False
        Dim ad As New OleDbDataAdapter
        ad = GetAdapterListasJustificante()
        Try
            ad.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function
End Class
