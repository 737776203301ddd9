' Builds OleDb data adapters over the class's shared conn connection and uses them to load and
' save the rows tied to one ID_SOLICITUD, split by an LG_ECOLOGICO flag. These cover construction
' lines keyed by CD_EPIGRAFE, investment summary lines keyed by ID_CONCEPTO, and the catalog
' tables that label them. The private GetAdapter functions only assemble SQL text and parameters.
' The public Obtener and Guardar functions wrap them, either filling a dataset's first table or
' sending its pending changes back with DataAdapter.Update. The writable adapters use optimistic
' concurrency: UPDATE and DELETE match every original column value, so a row changed elsewhere
' since it was read is not overwritten, and save failures are shown in a message box and returned
' as False instead of being thrown.
Imports BOL
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class Solicitudes

#Region "Construcciones"
    ''' <summary>
    ''' Read-only adapter for the catalog listing each CD_EPIGRAFE with its description,
    ''' LG_CALCULADO flag and NU_NIVEL; only a select command is set, so calling Update on it with
    ''' changed rows raises an exception.
    ''' </summary>
    Private Function GetAdapterEpigrafesTrabajo() As OleDbDataAdapter
        Dim oleDbDataAdapter As New OleDbDataAdapter
        Dim oleDbCommand As New OleDbCommand

        ' The Chr(13) breaks are plain whitespace to the SQL parser; the leading space on each
        ' following fragment keeps column and keyword names from running together.
        oleDbCommand.CommandText = "SELECT CD_EPIGRAFE, DS_EPIGRAFE, LG_CALCULADO," & _
            Chr(13) & " NU_NIVEL FROM PATCD_EPIGRAFES_TRABAJO" & Chr(13) & " ORDER BY CD_EPIGRAFE"
        oleDbCommand.Connection = conn

        oleDbDataAdapter.SelectCommand = oleDbCommand
        Return oleDbDataAdapter
    End Function
    ''' <summary>
    ''' Builds the full read/write adapter for the PATCR_CONSTRUCCIONES rows of one request; eco
    ''' decides which LG_ECOLOGICO rows the select reads, and all four commands are attached to the
    ''' adapter at the end.
    ''' </summary>
    Private Function GetAdapterConstrucciones(ByVal idSolicitud As Integer, ByVal eco As Decimal) As OleDbDataAdapter
        Dim oleDbDataAdapter As New OleDbDataAdapter
        Dim oleDbCommand1 As New OleDbCommand
        Dim oleDbCommand2 As New OleDbCommand
        Dim oleDbCommand3 As New OleDbCommand
        Dim oleDbCommand4 As New OleDbCommand

        ' Only the insert, update and delete commands are handed to AsignarTransaccion, before
        ' their text and connection are set below; the select command is not passed.
        AsignarTransaccion(oleDbCommand2, oleDbCommand3, oleDbCommand4)

        oleDbCommand1.CommandText = "SELECT CD_EPIGRAFE, ID_SOLICITUD, LG_ECOLOGICO," & Chr(13) & _
            " NU_ANTES_INVERSION, NU_DESPUES_INVERSION FROM PATCR_CONSTRUCCIONES" & Chr(13) & _
            " WHERE (ID_SOLICITUD=?)"
        oleDbCommand1.Connection = conn
        ' OleDb binds parameters by position, not by name, so each Parameters.Add must follow the
        ' order of the ? marks in the text; ID_SOLICITUD is added first because its marker comes
        ' first.
        oleDbCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("ID_SOLICITUD", idSolicitud))
        ' Only the values 0 and 1 narrow the query to one LG_ECOLOGICO value; any other eco, such
        ' as -1, leaves the filter off and returns both kinds of rows. Example: eco = 1 gives "...
        ' WHERE (ID_SOLICITUD=?) AND (LG_ECOLOGICO=?) ORDER BY CD_EPIGRAFE" with two parameters,
        ' while eco = -1 gives the same text without the LG_ECOLOGICO clause and with one
        ' parameter.
        If eco = 0 Or eco = 1 Then
            oleDbCommand1.CommandText += " AND (LG_ECOLOGICO=?)"
            oleDbCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter _
                ("LG_ECOLOGICO", eco))
        End If
        ' ORDER BY is appended last so it lands after the optional filter in either branch.
        oleDbCommand1.CommandText += " ORDER BY CD_EPIGRAFE"

        ' Insert parameters use the four-argument constructor, which binds each one to the named
        ' column of the row's current version, added in the same order as the column list.
        oleDbCommand2.CommandText = "INSERT INTO PATCR_CONSTRUCCIONES(CD_EPIGRAFE, ID_SOLICITUD, LG_ECOLOGICO, NU_ANTES_INVERSION, NU_DESPUES_INVERSION) VALUES (?," & _
 " ?, ?, ?, ?)"
        oleDbCommand2.Connection = conn
        ' CD_EPIGRAFE is declared as a string parameter of size 5; the numeric parameters pass 0
        ' as size.
        oleDbCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("CD_EPIGRAFE", System.Data.OleDb.OleDbType.VarWChar, 5, "CD_EPIGRAFE"))
        oleDbCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("ID_SOLICITUD", System.Data.OleDb.OleDbType.[Integer], 0, "ID_SOLICITUD"))
        oleDbCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("LG_ECOLOGICO", System.Data.OleDb.OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        oleDbCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter _
            ("NU_ANTES_INVERSION", System.Data.OleDb.OleDbType.[Double], 0, "NU_ANTES_INVERSION"))
        oleDbCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter _
          ("NU_DESPUES_INVERSION", System.Data.OleDb.OleDbType.[Double], 0, "NU_DESPUES_INVERSION"))

        ' Optimistic-concurrency update: SET takes the current values and WHERE takes the values
        ' originally read, so the row changes only if it still matches. Each nullable amount
        ' appears twice in WHERE, "col = ? OR ? IS NULL AND col IS NULL", because = never matches
        ' NULL. That gives 12 markers: 5 for SET, 3 for the key columns and 2 for each amount. If
        ' no row matches, DataAdapter.Update raises a DBConcurrencyException.
        oleDbCommand3.CommandText = "UPDATE PATCR_CONSTRUCCIONES SET CD_EPIGRAFE = ?, ID_SOLICITUD = ?, LG_ECOLOGICO" & _
            " = ?, NU_ANTES_INVERSION = ?, NU_DESPUES_INVERSION = ? WHERE (CD_EPIGRAFE = ?) AND (ID_SOLICITUD = ?" & _
            ") AND (LG_ECOLOGICO = ?) AND (NU_ANTES_INVERSION = ? OR " & _
            "? IS NULL AND NU_ANTES_INVERSION IS NULL) AND (NU_DESPUES_INVERSION" & _
            " = ? OR ? IS NULL AND NU_DESPUES_INVERSION IS NULL)"
        oleDbCommand3.Connection = conn
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("CD_EPIGRAFE", System.Data.OleDb.OleDbType.VarWChar, 5, "CD_EPIGRAFE"))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("ID_SOLICITUD", System.Data.OleDb.OleDbType.[Integer], 0, "ID_SOLICITUD"))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("LG_ECOLOGICO", System.Data.OleDb.OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
            ("NU_ANTES_INVERSION", System.Data.OleDb.OleDbType.[Double], 0, "NU_ANTES_INVERSION"))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
          ("NU_DESPUES_INVERSION", System.Data.OleDb.OleDbType.[Double], 0, "NU_DESPUES_INVERSION"))
        ' From here on the parameters use the long constructor with DataRowVersion.Original, so
        ' they carry the values as first loaded rather than the user's edits.
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("Original_CD_EPIGRAFE", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, _
              False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
             ("Original_ID_SOLICITUD", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, _
              CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
             ("Original_LG_ECOLOGICO", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, _
              CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", System.Data.DataRowVersion.Original, Nothing))

        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
            ("Original_NU_ANTES_INVERSION", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
             CType(0, Byte), CType(0, Byte), "NU_ANTES_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        ' Second copy of the original NU_ANTES_INVERSION, feeding the "? IS NULL" marker; the
        ' suffix 1 only keeps the parameter names distinct. Example: an original amount of DBNull
        ' makes "col = ?" false and "? IS NULL AND col IS NULL" true, so a row whose stored amount
        ' is NULL still matches.
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
           ("Original_NU_ANTES_INVERSION1", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), "NU_ANTES_INVERSION", System.Data.DataRowVersion.Original, Nothing))

        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
           ("Original_NU_DESPUES_INVERSION", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), "NU_DESPUES_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
           ("Original_NU_DESPUES_INVERSION1", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), "NU_DESPUES_INVERSION", System.Data.DataRowVersion.Original, Nothing))

        ' Delete uses the same seven-marker WHERE as the update, bound only to original values, so
        ' a row deleted in the dataset is removed from the table only if it still holds what was
        ' read.
        oleDbCommand4.CommandText = "DELETE FROM PATCR_CONSTRUCCIONES WHERE (CD_EPIGRAFE = ?) AND (ID_SOLICITUD = ?" & _
     ") AND (LG_ECOLOGICO = ?) AND (NU_ANTES_INVERSION = ? OR " & _
     "? IS NULL AND NU_ANTES_INVERSION IS NULL) AND (NU_DESPUES_INVERSION" & _
     " = ? OR ? IS NULL AND NU_DESPUES_INVERSION IS NULL)"
        oleDbCommand4.Connection = conn
        oleDbCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("Original_CD_EPIGRAFE", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, _
              False, CType(0, Byte), CType(0, Byte), "CD_EPIGRAFE", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter _
             ("Original_ID_SOLICITUD", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, _
              CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter _
             ("Original_LG_ECOLOGICO", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, _
              CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", System.Data.DataRowVersion.Original, Nothing))

        oleDbCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter _
            ("Original_NU_ANTES_INVERSION", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
             CType(0, Byte), CType(0, Byte), "NU_ANTES_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter _
           ("Original_NU_ANTES_INVERSION1", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), "NU_ANTES_INVERSION", System.Data.DataRowVersion.Original, Nothing))

        oleDbCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter _
           ("Original_NU_DESPUES_INVERSION", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), "NU_DESPUES_INVERSION", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter _
           ("Original_NU_DESPUES_INVERSION1", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), "NU_DESPUES_INVERSION", System.Data.DataRowVersion.Original, Nothing))

        ' Fill runs the select command; Update chooses insert, update or delete for each row from
        ' its RowState.
        oleDbDataAdapter.DeleteCommand = oleDbCommand4
        oleDbDataAdapter.InsertCommand = oleDbCommand2
        oleDbDataAdapter.SelectCommand = oleDbCommand1
        oleDbDataAdapter.UpdateCommand = oleDbCommand3
        Return oleDbDataAdapter
    End Function
    ''' <summary>
    ''' Read-only join that adds DS_EPIGRAFE and NU_NIVEL from the epigrafe catalog to each
    ''' construction row of one request and computes PARTE_AFECTADA. Unlike
    ''' GetAdapterConstrucciones, the LG_ECOLOGICO filter is always applied, so eco = -1 returns
    ''' only rows that actually store -1.
    ''' </summary>
    Private Function GetAdapterConstruccionesWord(ByVal idSolicitud As Integer, ByVal eco As Decimal) As OleDbDataAdapter
        Dim oleDbDataAdapter As New OleDbDataAdapter
        Dim oleDbCommand As New OleDbCommand

        ' PARTE_AFECTADA is NU_DESPUES_INVERSION minus NU_ANTES_INVERSION, so 1500 after and 1000
        ' before give 500; if either amount is NULL the difference is NULL. The INNER JOIN drops
        ' construction rows whose CD_EPIGRAFE has no catalog entry.
        oleDbCommand.CommandText = "SELECT PATCD_EPIGRAFES_TRABAJO.DS_EPIGRAFE, PATCR_CONSTRUCCIONES.ID_SOLICITUD," & Chr(13) & _
            " PATCR_CONSTRUCCIONES.LG_ECOLOGICO," & Chr(13) & _
            " PATCR_CONSTRUCCIONES.CD_EPIGRAFE," & Chr(13) & _
            " PATCR_CONSTRUCCIONES.NU_ANTES_INVERSION," & Chr(13) & _
            " PATCR_CONSTRUCCIONES.NU_DESPUES_INVERSION," & Chr(13) & _
            " [PATCR_CONSTRUCCIONES.NU_DESPUES_INVERSION]-[PATCR_CONSTRUCCIONES.NU_ANTES_INVERSION] AS PARTE_AFECTADA, " & _
            " PATCD_EPIGRAFES_TRABAJO.NU_NIVEL" & Chr(13) & _
            " FROM PATCR_CONSTRUCCIONES INNER JOIN PATCD_EPIGRAFES_TRABAJO ON PATCR_CONSTRUCCIONES.CD_EPIGRAFE = PATCD_EPIGRAFES_TRABAJO.CD_EPIGRAFE" & _
            " WHERE (PATCR_CONSTRUCCIONES.ID_SOLICITUD=?) AND (PATCR_CONSTRUCCIONES.LG_ECOLOGICO=?)" & Chr(13) & _
            " ORDER BY PATCD_EPIGRAFES_TRABAJO.CD_EPIGRAFE"

        oleDbCommand.Connection = conn
        ' Two parameters added in the same order as the two ? marks in the WHERE clause.
        oleDbCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("ID_SOLICITUD", idSolicitud))
        oleDbCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("LG_ECOLOGICO", eco))

        oleDbDataAdapter.SelectCommand = oleDbCommand
        Return oleDbDataAdapter
    End Function
#End Region
    ''' <summary>
    ''' Returns the summary concepts for a tipo, optionally narrowed by decreto; the DataSet holds
    ''' one untyped table whose columns Fill builds from the query result.
    ''' </summary>
    Public Function ObtenerConceptosResumen(ByVal tipo As Integer, decreto As Integer) As DataSet
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter
        ' The adapter created on the Dim line is replaced by the configured one.
        da = GetAdapterConceptosResumen(tipo, decreto)
        ' Tables.Add() creates an empty table so that Tables(0) exists for Fill to load into.
        ds.Tables.Add()
        da.Fill(ds.Tables(0))

        Return ds
    End Function
    ''' <summary>
    ''' Loads the PATCR_RESUMEN_INVERSION rows for one request into a dsResumenInv; eco filters as
    ''' in GetAdapterResumenInversiones, where 0 or 1 narrows the result and other values return
    ''' both kinds of rows.
    ''' </summary>
    Public Function ObtenerResumenInversiones(ByVal idSolicitud As Integer, ByVal eco As Decimal) As BOL.dsResumenInv
        Dim ds As New BOL.dsResumenInv
        Dim da As New OleDbDataAdapter
        da = GetAdapterResumenInversiones(idSolicitud, eco)
        ' Tables.Add() ensures Tables(0) exists even if the dataset starts with no tables; Fill
        ' loads into whichever table is first.
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function
    ''' <summary>
    ''' Same flow as ObtenerResumenInversiones, with the query taken from
    ''' GetAdapterResumenInversionesWord.
    ''' </summary>
    Public Function ObtenerResumenInversionesWord(ByVal idSolicitud As Integer, ByVal eco As Decimal) As BOL.dsResumenInv
        Dim ds As New BOL.dsResumenInv
        Dim da As New OleDbDataAdapter
        da = GetAdapterResumenInversionesWord(idSolicitud, eco)
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function
    ''' <summary>
    ''' Saves the pending changes of the dataset's first table. idSolicitud and eco only shape the
    ''' select text, which Update does not run; the write commands take their values from each row.
    ''' Returns True only when Update finishes; on any exception the message is shown and False is
    ''' returned, and rows written before the failure are not undone by this method.
    ''' </summary>
    Public Function GuardarResumenInversiones(ByVal ds As BOL.dsResumenInv, ByVal idSolicitud As Integer, ByVal eco As Decimal) As Boolean
        Dim resultado As Boolean = False
        Dim da As New OleDbDataAdapter
        da = GetAdapterResumenInversiones(idSolicitud, eco)
        Try
            ' Update walks the rows by RowState: Added rows run INSERT, Modified rows run UPDATE
            ' and Deleted rows run DELETE, while Unchanged rows are skipped. The table is chosen
            ' by the name of Tables(0).
            da.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function

    ''' <summary>
    ''' idDescInversion defaults to 0 and is passed unchanged to GetAdapterRelInversion.
    ''' </summary>
    Public Function ObtenerRelInversion(ByVal idSolicitud As Integer, ByVal eco As Decimal, _
    Optional ByVal idDescInversion As Long = 0) As BOL.dsRelInversion

        Dim ds As New BOL.dsRelInversion
        Dim da As New OleDbDataAdapter
        da = GetAdapterRelInversion(idSolicitud, eco, idDescInversion)
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function
    ''' <summary>
    ''' Saves in the same way as GuardarResumenInversiones, with the adapter built for
    ''' idDescInversion 0; errors are shown and reported as False.
    ''' </summary>
    Public Function GuardarRelInversion(ByVal ds As BOL.dsRelInversion, ByVal idSolicitud As Integer, _
    ByVal eco As Decimal) As Boolean

        Dim resultado As Boolean = False
        Dim da As New OleDbDataAdapter
        da = GetAdapterRelInversion(idSolicitud, eco, 0)
        Try
            da.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function
    ''' <summary>
    ''' The next ID_REL_INVERSION is the largest stored value plus one: the query sorts descending
    ''' and only the first row is read. Example: stored 3, 7 and 41 give 42, and an empty table
    ''' gives 1. Any error shows the message and returns 0, so callers must treat 0 as a failure.
    ''' </summary>
    Public Function ObtieneSiguienteIdRelInv() As Integer
        Dim id As Integer = 0
        Try
            Dim da As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.CommandText = "SELECT ID_REL_INVERSION FROM PATCR_REL_INVERSION ORDER BY ID_REL_INVERSION DESC"
            cmd.Connection = conn
            da.SelectCommand = cmd
            Dim ds As New DataSet
            da.Fill(ds)
            ' Exit Try jumps past End Try, skipping the row read that would fail on an empty
            ' table.
            If ds.Tables(0).Rows.Count = 0 Then
                id = 1
                Exit Try
            End If
            ' Item returns Object, so adding 1 uses late binding, and CInt converts the sum back
            ' to Integer.
            id = CInt(ds.Tables(0).Rows(0).Item("ID_REL_INVERSION") + 1)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return id
    End Function

    ''' <summary>
    ''' Builds the read-only query over PATCD_CONCEPTOS_RESUMEN. tipo goes through the single ?
    ''' parameter, while decreto is written into the text as a number, and 0 means no decreto
    ''' filter. Example: tipo 2 and decreto 3 give "... WHERE CD_TIPO_SOLICITUD=? AND CD_DECRETO= 3
    ''' ORDER BY ID_CONCEPTO" with one parameter holding 2.
    ''' </summary>
    Private Function GetAdapterConceptosResumen(ByVal tipo As Integer, decreto As Integer, Optional ByVal calculado As Integer = -1) As OleDbDataAdapter
        Dim oleDbDataAdapter As New OleDbDataAdapter
        Dim oleDbCommand As New OleDbCommand
        oleDbCommand.CommandText = "SELECT ID_CONCEPTO, CD_EPIGRAFE, CD_TIPO_SOLICITUD, LG_CALCULADO, DS_EPIGRAFE FROM PATCD_CONCEPTOS_RESUMEN WHERE CD_TIPO_SOLICITUD=?"
        If decreto <> 0 Then
            oleDbCommand.CommandText += " AND CD_DECRETO= " & decreto
        End If
        oleDbCommand.CommandText += " ORDER BY ID_CONCEPTO"
        oleDbCommand.Connection = conn
        ' Added once the text is complete; it is the only parameter because decreto is written
        ' into the text.
        oleDbCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_TIPO_SOLICITUD", tipo))
        oleDbDataAdapter.SelectCommand = oleDbCommand
        Return oleDbDataAdapter
    End Function
    ''' <summary>
    ''' Read/write adapter for PATCR_RESUMEN_INVERSION with the same layout as
    ''' GetAdapterConstrucciones. The key is ID_CONCEPTO, ID_SOLICITUD and LG_ECOLOGICO, and the
    ''' three nullable amounts are NU_ADMITIDO_SSCC, NU_DELEGACION and NU_SOLICITADO.
    ''' </summary>
    Private Function GetAdapterResumenInversiones(ByVal idSolicitud As Integer, ByVal eco As Decimal) As OleDbDataAdapter
        Dim oleDbDataAdapter As New OleDbDataAdapter
        Dim oleDbCommand1 As New OleDbCommand
        Dim oleDbCommand2 As New OleDbCommand
        Dim oleDbCommand3 As New OleDbCommand
        Dim oleDbCommand4 As New OleDbCommand
        AsignarTransaccion(oleDbCommand2, oleDbCommand3, oleDbCommand4)
        oleDbCommand1.CommandText = "SELECT ID_CONCEPTO, ID_SOLICITUD, LG_ECOLOGICO," & Chr(13) & _
            " NU_ADMITIDO_SSCC, NU_DELEGACION, NU_SOLICITADO FROM PATCR_RESUMEN_INVERSION" & Chr(13) & _
            " WHERE (ID_SOLICITUD=?)"
        oleDbCommand1.Connection = conn
        oleDbCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("ID_SOLICITUD", idSolicitud))
        ' Same eco rule: 0 or 1 adds the LG_ECOLOGICO filter and its parameter after ID_SOLICITUD,
        ' and other values read both kinds of rows.
        If eco = 0 Or eco = 1 Then
            oleDbCommand1.CommandText += " AND (LG_ECOLOGICO=?)"
            oleDbCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter _
                ("LG_ECOLOGICO", eco))
        End If
        oleDbCommand1.CommandText += " ORDER BY ID_CONCEPTO"
        oleDbCommand2.CommandText = "INSERT INTO PATCR_RESUMEN_INVERSION(ID_CONCEPTO, ID_SOLICITUD, LG_ECOLOGICO, NU_ADMITIDO_SSCC, NU_DELEGACION, NU_SOLICITADO) VALUES (?," & _
 " ?, ?, ?, ?, ?)"
        oleDbCommand2.Connection = conn
        ' ID_CONCEPTO is sent as Double here and in the update and delete parameters, while
        ' ID_SOLICITUD stays Integer.
        oleDbCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("ID_CONCEPTO", System.Data.OleDb.OleDbType.[Double], 0, "ID_CONCEPTO"))
        oleDbCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("ID_SOLICITUD", System.Data.OleDb.OleDbType.[Integer], 0, "ID_SOLICITUD"))
        oleDbCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("LG_ECOLOGICO", System.Data.OleDb.OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        oleDbCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("NU_ADMITIDO_SSCC", System.Data.OleDb.OleDbType.[Double], 0, "NU_ADMITIDO_SSCC"))
        oleDbCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("NU_DELEGACION", System.Data.OleDb.OleDbType.[Double], 0, "NU_DELEGACION"))
        oleDbCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("NU_SOLICITADO", System.Data.OleDb.OleDbType.[Double], 0, "NU_SOLICITADO"))
        ' Concurrency check over six columns: 6 SET markers, 3 key markers and 2 for each of the
        ' three nullable amounts, 15 in all. The 15 parameters below match them one to one in the
        ' same order.
        oleDbCommand3.CommandText = "UPDATE PATCR_RESUMEN_INVERSION SET ID_CONCEPTO = ?, ID_SOLICITUD = ?, LG_ECOLOGICO" & _
            " = ?, NU_ADMITIDO_SSCC = ?, NU_DELEGACION = ?, NU_SOLICITADO = ? WHERE (ID_CONCEPTO = ?) AND (ID_SOLICITUD = ?" & _
            ") AND (LG_ECOLOGICO = ?) AND (NU_ADMITIDO_SSCC = ? OR " & _
            "? IS NULL AND NU_ADMITIDO_SSCC IS NULL) AND (NU_DELEGACION" & _
            " = ? OR ? IS NULL AND NU_DELEGACION IS NULL) AND (NU_SOLICITADO = ? OR ? IS NULL AND NU_SOLICITADO IS NULL)"
        oleDbCommand3.Connection = conn
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("ID_CONCEPTO", System.Data.OleDb.OleDbType.[Double], 0, "ID_CONCEPTO"))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("ID_SOLICITUD", System.Data.OleDb.OleDbType.[Integer], 0, "ID_SOLICITUD"))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("LG_ECOLOGICO", System.Data.OleDb.OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
            ("NU_ADMITIDO_SSCC", System.Data.OleDb.OleDbType.[Double], 0, "NU_ADMITIDO_SSCC"))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
           ("NU_DELEGACION", System.Data.OleDb.OleDbType.[Double], 0, "NU_DELEGACION"))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
            ("NU_SOLICITADO", System.Data.OleDb.OleDbType.[Double], 0, "NU_SOLICITADO"))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
              ("Original_ID_CONCEPTO", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
              CType(0, Byte), CType(0, Byte), "ID_CONCEPTO", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
             ("Original_ID_SOLICITUD", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, _
              CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
             ("Original_LG_ECOLOGICO", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, _
              CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
            ("Original_NU_ADMITIDO_SSCC", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
             CType(0, Byte), CType(0, Byte), "NU_ADMITIDO_SSCC", System.Data.DataRowVersion.Original, Nothing))
        ' Duplicate original value for the "? IS NULL" half of the NU_ADMITIDO_SSCC test; the same
        ' pairing repeats for NU_DELEGACION and NU_SOLICITADO.
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
           ("Original_NU_ADMITIDO_SSCC1", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), "NU_ADMITIDO_SSCC", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
            ("Original_NU_DELEGACION", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
             CType(0, Byte), CType(0, Byte), "NU_DELEGACION", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
           ("Original_NU_DELEGACION1", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), "NU_DELEGACION", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
            ("Original_NU_SOLICITADO", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
             CType(0, Byte), CType(0, Byte), "NU_SOLICITADO", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter _
           ("Original_NU_SOLICITADO1", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), "NU_SOLICITADO", System.Data.DataRowVersion.Original, Nothing))
        ' Delete needs 9 original-value parameters: 3 key columns plus two for each nullable
        ' amount, added in marker order.
        oleDbCommand4.CommandText = "DELETE FROM PATCR_RESUMEN_INVERSION WHERE (ID_CONCEPTO = ?) AND (ID_SOLICITUD = ?" & _
     ") AND (LG_ECOLOGICO = ?) AND (NU_ADMITIDO_SSCC = ? OR " & _
     "? IS NULL AND NU_ADMITIDO_SSCC IS NULL) AND (NU_DELEGACION" & _
     " = ? OR ? IS NULL AND NU_DELEGACION IS NULL) AND (NU_SOLICITADO = ? OR ? IS NULL AND NU_SOLICITADO IS NULL)"
        oleDbCommand4.Connection = conn
        oleDbCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter _
             ("Original_ID_CONCEPTO", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
              CType(0, Byte), CType(0, Byte), "ID_CONCEPTO", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter _
             ("Original_ID_SOLICITUD", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, _
              CType(0, Byte), CType(0, Byte), "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter _
             ("Original_LG_ECOLOGICO", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, _
              CType(0, Byte), CType(0, Byte), "LG_ECOLOGICO", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter _
            ("Original_NU_ADMITIDO_SSCC", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
             CType(0, Byte), CType(0, Byte), "NU_ADMITIDO_SSCC", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter _
           ("Original_NU_ADMITIDO_SSCC1", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), "NU_ADMITIDO_SSCC", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter _
            ("Original_NU_DELEGACION", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
             CType(0, Byte), CType(0, Byte), "NU_DELEGACION", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter _
           ("Original_NU_DELEGACION1", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), "NU_DELEGACION", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter _
            ("Original_NU_SOLICITADO", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
             CType(0, Byte), CType(0, Byte), "NU_SOLICITADO", System.Data.DataRowVersion.Original, Nothing))
        oleDbCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter _
           ("Original_NU_SOLICITADO1", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, _
            CType(0, Byte), CType(0, Byte), "NU_SOLICITADO", System.Data.DataRowVersion.Original, Nothing))
        ' Same wiring as the construcciones adapter; GuardarResumenInversiones uses it to send the
        ' changed rows back.
        oleDbDataAdapter.DeleteCommand = oleDbCommand4
        oleDbDataAdapter.InsertCommand = oleDbCommand2
        oleDbDataAdapter.SelectCommand = oleDbCommand1
        oleDbDataAdapter.UpdateCommand = oleDbCommand3
        Return oleDbDataAdapter
    End Function

End Class
