' Reads and writes request data through OleDb adapters that all run on the class field conn, for
' the request report, declarations, assessment criteria and general information. Each public
' Obtener method asks a private GetAdapter method for an adapter, appends a table to a new typed
' dataset and fills the dataset's first table. Each Guardar method rebuilds the same adapter for
' the same request, so its insert, update and delete commands match the columns the select loaded,
' then calls Update and returns True, or False after showing the error. The report adapters only
' select, with optional filters, and the editable adapters pass their three write commands to
' AsignarTransaccion before use.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.Windows.Forms
Partial Public Class Solicitudes
	
#Region "Listar Solicitudes Report BARE"
    
    ''' <summary>
    ''' Builds a select-only adapter for the request report, filtered by request type and optionally
    ''' by one request; decreto only changes how NU_EMPLEADOS is produced.
    ''' </summary>
    Private Function GetAdapterSolicitudReport(ByVal tipo As Integer, Optional ByVal idSolicitud As Integer = 0, Optional ByVal decreto As Integer = 0) As OleDbDataAdapter
		
		Dim oAdap As New OleDbDataAdapter
		Dim oComm As New OleDbCommand
		
        ' The column list ends with a comma so that the NU_EMPLEADOS expression below can be
        ' appended directly after it.
        oComm.CommandText = "SELECT CD_BANCO, CD_CUENTA_CORRIENTE, CD_DECRETO, CD_DIGITO_CONTROL, CD_MUNICIPIO, CD_MUNICIPIO_BANCO, CD_MUNICIPIO_INV, CD_MUNICIPIO_REP, CD_PROVINCIA, CD_PROVINCIA_BANCO, CD_PROVINCIA_INV, CD_PROVINCIA_REP, CD_SECTOR, CD_SUCURSAL, CD_TIPO_SOLICITUD, Descripcion, fAlta, FH_CONSTITUCION, FH_INSCRIPCION, FH_PRESENTACION_DOC, ID_SOLICITUD, LG_ECOLOGICA, nRIA, NU_IMPORTE_SOLICITADO, NU_PORCENTAJE_SOLICITADO, NU_POSTAL_BANCO, NU_POSTAL_NOTIFICACION, NU_POSTAL_SOLICITANTE, SectorREP, TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP, TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, TX_DOMICILIO_BANCO, TX_DOMICILIO_NOTIFICACION, TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, TX_EMAIL_SOLICITANTE, TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, TX_LETRAS_DOC, TX_LOCALIDAD, TX_LOCALIDAD_INV, TX_LOCALIDAD_REP, TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, TX_OBJETO_SOCIAL, TX_PROCEDIMIENTO_DOC, TX_TELEFONO_NOTIFICACION, TX_TELEFONO_SOLICITANTE, TX_TITULO_INVERSION , TX_TVIA,TX_NVIAC , TX_NUMER, TX_BLOQ , TX_ESCA, TX_PLAN, TX_PUER,TX_MOVIL,TX_TVIA_NOT , TX_NVIAC_NOT, TX_NUMER_NOT, TX_BLOQ_NOT,TX_ESCA_NOT, TX_PLAN_NOT,  TX_PUER_NOT, TX_MOVIL_NOT,LG_NOTIFICA_ELEC,TX_NOMBRE_ELEC, TX_CIFNIF_ELEC,TX_EMAIL_ELEC, TX_MOVIL_ELEC,  NU_VOLUMEN_ANUAL, NU_BALANCE, "
        ' With decreto 18 the column is the constant 0; any other value, including the default 0,
        ' takes the stored value through clng, so both cases give the report the same column name.
        If decreto = 18 Then
            'Patdecret 18
            oComm.CommandText = oComm.CommandText & "0 as NU_EMPLEADOS "
        Else
            'Patdecret 19 y 30
            oComm.CommandText = oComm.CommandText & "clng(NU_EMPLEADOS) as NU_EMPLEADOS "
        End If
        ' The text resumes with a comma because the NU_EMPLEADOS expression above ends without
        ' one.
        oComm.CommandText = oComm.CommandText & ", NU_SOCIOS, NU_TOTAL_INVERSION, TX_MATERIAS, TX_PRODUCTOS,  " & _
            "CD_PAIS_IBAN, CD_DC_IBAN, TX_CNUMER, TX_KMT, TX_CNUMER_NOT, TX_KMT_NOT  " & _
            "FROM PATCD_SOLICITUDES "
		oComm.Connection = conn
		
        ' OleDb placeholders are positional, so parameters must be added in the same order as the
        ' question marks appear in the text.
        oComm.CommandText = oComm.CommandText & " WHERE CD_TIPO_SOLICITUD=?"
		oComm.Parameters.Add(New OleDbParameter("CD_TIPO_SOLICITUD", CType(tipo, Integer)))
        ' Zero means no single request: for example, tipo 2 with idSolicitud 0 runs WHERE
        ' CD_TIPO_SOLICITUD=? with one parameter and returns every request of that type.
        If idSolicitud <> 0 Then
            oComm.CommandText = oComm.CommandText & " AND ID_SOLICITUD=?"
            oComm.Parameters.Add(New OleDbParameter("ID_SOLICITUD", CType(idSolicitud, Integer)))
        End If
        oAdap.SelectCommand = oComm
		
		Return oAdap
		
	End Function
	
#End Region
	
#Region "Datos Declarativos Solicitud"

    ''' <summary>
    ''' Loads the declaration rows of one request into a new typed dataset.
    ''' </summary>
    Public Function ObtenerDatosDeclarativas(ByVal idSolicitud As Integer) As BOL.dsDeclarativas
        Dim Ds As New BOL.dsDeclarativas
        Dim Adap As New OleDbDataAdapter()
        Adap = GetAdapterDatosDeclarativas(idSolicitud)
        ' Tables.Add appends an unnamed table, so Tables(0) is that new table only when the typed
        ' dataset starts with no tables; Fill adds any columns the target lacks.
        Ds.Tables.Add()
        Adap.Fill(Ds.Tables(0))
        Return Ds
    End Function
    ''' <summary>
    ''' Writes the added, changed and deleted rows of the dataset's first table back to
    ''' PATCR_DECLARATIVAS_SOLICITUD.
    ''' </summary>
    Public Function GuardarDatosDeclarativas(ByVal ds As BOL.dsDeclarativas, ByVal idSolicitud As Integer) As Boolean

        Dim blnGuardo As Boolean = False
        Dim Adap As New OleDbDataAdapter()

        ' The adapter is rebuilt for the same request so that the write commands line up with the
        ' columns loaded by ObtenerDatosDeclarativas.
        Adap = GetAdapterDatosDeclarativas(idSolicitud)

        Try
            ' Update runs the insert, update or delete command for each row according to its
            ' RowState and throws when a command affects no row, for example when the original
            ' values no longer match the database.
            Adap.Update(ds, ds.Tables(0).TableName)
            blnGuardo = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return blnGuardo

    End Function
	
    ''' <summary>
    ''' Builds an adapter whose select loads the declarations of one request and whose write
    ''' commands are bound to the row columns by name.
    ''' </summary>
    Private Function GetAdapterDatosDeclarativas(ByVal idSolicitud As Integer) As OleDbDataAdapter
        Dim adaptador As New OleDbDataAdapter
        Dim mComm As New OleDbCommand
        Dim iComm As New OleDbCommand
        Dim uComm As New OleDbCommand
        Dim dComm As New OleDbCommand

        ' The three write commands are handed to AsignarTransaccion before their text and
        ' parameters are set; the select command is not included.
        Me.AsignarTransaccion(iComm, uComm, dComm)

        ' Consulta para recuperar la información
        mComm.CommandText = "SELECT ID_DECLARATIVA, ID_SOLICITUD, LG_DECLARATIVA" & vbCr & _
                                " FROM PATCR_DECLARATIVAS_SOLICITUD  " & _
                                "WHERE (ID_SOLICITUD=?)"
        mComm.Connection = conn
        'Se busca por el ID_SOLICITUD que envia el control
        mComm.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitud))

        ' The insert parameters read the current row values of the three columns, in the same
        ' order as the placeholders.
        iComm.CommandText = "INSERT INTO PATCR_DECLARATIVAS_SOLICITUD(ID_DECLARATIVA, ID_SOLICITUD, " & _
                                          "LG_DECLARATIVA) " & _
                                          "VALUES (?, ?, ?)"
        iComm.Connection = conn
        iComm.Parameters.Add(New OleDbParameter("ID_DECLARATIVA", OleDbType.Integer, 0, "ID_DECLARATIVA"))
        iComm.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        iComm.Parameters.Add(New OleDbParameter("LG_DECLARATIVA", OleDbType.Integer, 0, "LG_DECLARATIVA"))

        ' The where clause compares against the values as loaded; the paired placeholders let a
        ' NULL original LG_DECLARATIVA match a NULL in the table, because the same original value
        ' fills both placeholders.
        uComm.CommandText = "UPDATE PATCR_DECLARATIVAS_SOLICITUD SET ID_DECLARATIVA = ?, ID_SOLICITUD = ?, " & _
                                          "LG_DECLARATIVA = ? WHERE (ID_DECLARATIVA = ?) AND (ID_SOLICITUD = ?) " & _
                                          "AND (LG_DECLARATIVA = ? OR ? IS NULL AND LG_DECLARATIVA IS NULL)"
        uComm.Connection = conn
        uComm.Parameters.Add(New OleDbParameter("ID_DECLARATIVA", OleDbType.Integer, 0, "ID_DECLARATIVA"))
        uComm.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        uComm.Parameters.Add(New OleDbParameter("LG_DECLARATIVA", OleDbType.Integer, 0, "LG_DECLARATIVA"))
        ' These four parameters take the Original row version and fill the four placeholders of
        ' the where clause in order, after the three SET values.
        uComm.Parameters.Add(New OleDbParameter("Original_ID_DECLARATIVA", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "ID_DECLARATIVA", System.Data.DataRowVersion.Original, Nothing))
        uComm.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        uComm.Parameters.Add(New OleDbParameter("Original_LG_DECLARATIVA", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "LG_DECLARATIVA", System.Data.DataRowVersion.Original, Nothing))
        uComm.Parameters.Add(New OleDbParameter("Original_LG_DECLARATIVA1", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "LG_DECLARATIVA", System.Data.DataRowVersion.Original, Nothing))

        ' Deletes only a row whose three columns still hold the loaded values, with the same NULL
        ' handling as the update.
        dComm.CommandText = "DELETE FROM PATCR_DECLARATIVAS_SOLICITUD WHERE (ID_DECLARATIVA = ?) AND " & _
                                                                                "(ID_SOLICITUD = ?) AND (LG_DECLARATIVA = ? OR ? IS NULL AND LG_DECLARATIVA IS NULL)"
        dComm.Parameters.Add(New OleDbParameter("Original_ID_DECLARATIVA", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "ID_DECLARATIVA", System.Data.DataRowVersion.Original, Nothing))
        dComm.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        dComm.Parameters.Add(New OleDbParameter("Original_LG_DECLARATIVA", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "LG_DECLARATIVA", System.Data.DataRowVersion.Original, Nothing))
        dComm.Parameters.Add(New OleDbParameter("Original_LG_DECLARATIVA1", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "LG_DECLARATIVA", System.Data.DataRowVersion.Original, Nothing))
        dComm.Connection = conn

        adaptador.DeleteCommand = dComm
        adaptador.InsertCommand = iComm
        adaptador.SelectCommand = mComm
        adaptador.UpdateCommand = uComm

        Return adaptador
    End Function
	
#End Region

#Region "Criterios Valoración Solicitud"
    ''' <summary>
    ''' Loads the assessment criteria of one request for editing, in the same way as
    ''' ObtenerDatosDeclarativas.
    ''' </summary>
    Public Function ObtenerDatosCriteriosValoracion(ByVal idSolicitud As Integer) As BOL.DsBaremaSol
        Dim Ds As New BOL.DsBaremaSol
        Dim Adap As New OleDbDataAdapter()
        Adap = GetAdapterDatosCriteriosValoracion(idSolicitud)
        Ds.Tables.Add()
        Adap.Fill(Ds.Tables(0))
        Return Ds
    End Function

    ''' <summary>
    ''' Loads the criteria of one request joined to their descriptions, for the report.
    ''' </summary>
    Public Function ObtenerDatosCriteriosValoracionReport(ByVal idSolicitud As Integer) As BOL.dsCriteriosBare
        Dim Ds As New BOL.dsCriteriosBare
        Dim Adap As New OleDbDataAdapter()
        Adap = GetAdapterCriteriosValoracionReport(idSolicitud)
        Ds.Tables.Add()
        Adap.Fill(Ds.Tables(0))
        Return Ds
    End Function
    ''' <summary>
    ''' Saves criteria changes through the adapter of GetAdapterDatosCriteriosValoracion, returning
    ''' False after showing the message on any error.
    ''' </summary>
    Public Function GuardarDatosCriteriosValoracion(ByVal ds As BOL.DsBaremaSol, ByVal idSolicitud As Integer) As Boolean

        Dim blnGuardo As Boolean = False
        Dim Adap As New OleDbDataAdapter()

        Adap = GetAdapterDatosCriteriosValoracion(idSolicitud)

        Try
            Adap.Update(ds, ds.Tables(0).TableName)
            blnGuardo = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return blnGuardo

    End Function
    ''' <summary>
    ''' Builds the editable adapter for PATCR_BAREMA_SOL; the select normalises the points, and the
    ''' delete repeats that normalisation.
    ''' </summary>
    Private Function GetAdapterDatosCriteriosValoracion(ByVal idSolicitud As Integer) As OleDbDataAdapter
        Dim adaptador As New OleDbDataAdapter
        Dim mComm As New OleDbCommand
        Dim iComm As New OleDbCommand
        Dim uComm As New OleDbCommand
        Dim dComm As New OleDbCommand

        Me.AsignarTransaccion(iComm, uComm, dComm)

        ' Consulta para recuperar la información
        mComm.CommandText = "SELECT ID_SOLICITUD, ID_CRITERIO, LG_CRITERIO,  " & _
                            " iif( NU_PUNTOS > 0, NU_PUNTOS, 0.00)   as NU_PUNTOS " & vbCr & _
                            " FROM PATCR_BAREMA_SOL  WHERE (ID_SOLICITUD=?)"
        mComm.Connection = conn
        'Se busca por el ID_SOLICITUD que envia el control
        mComm.Parameters.Add(New OleDbParameter("ID_SOLICITUD", idSolicitud))
        ' The ORDER BY is appended after the WHERE clause, so the rows come back in criterion
        ' order within the request.
        mComm.CommandText = mComm.CommandText & " ORDER BY ID_SOLICITUD, ID_CRITERIO"
        iComm.CommandText = "INSERT INTO PATCR_BAREMA_SOL(ID_SOLICITUD, ID_CRITERIO, LG_CRITERIO, " & _
                                                               "NU_PUNTOS) VALUES (?, ?, ?, ?)"
        iComm.Connection = conn
        iComm.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        iComm.Parameters.Add(New OleDbParameter("ID_CRITERIO", OleDbType.Integer, 0, "ID_CRITERIO"))
        iComm.Parameters.Add(New OleDbParameter("LG_CRITERIO", OleDbType.Integer, 0, "LG_CRITERIO"))
        iComm.Parameters.Add(New OleDbParameter("NU_PUNTOS", OleDbType.Double, 0, "NU_PUNTOS"))


        ' The update locates the row only by ID_SOLICITUD and ID_CRITERIO, so changed LG_CRITERIO
        ' or points in the database do not block it; the fifth and sixth placeholders take the
        ' first two Original parameters.
        uComm.CommandText = "UPDATE PATCR_BAREMA_SOL SET ID_SOLICITUD = ?, ID_CRITERIO = ?, " & _
                                                                "LG_CRITERIO = ?, NU_PUNTOS = ? WHERE " & _
                                                                "(ID_SOLICITUD = ?) AND (ID_CRITERIO = ?)"
        uComm.Connection = conn
        uComm.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        uComm.Parameters.Add(New OleDbParameter("ID_CRITERIO", OleDbType.Integer, 0, "ID_CRITERIO"))
        uComm.Parameters.Add(New OleDbParameter("LG_CRITERIO", OleDbType.Integer, 0, "LG_CRITERIO"))
        uComm.Parameters.Add(New OleDbParameter("NU_PUNTOS", OleDbType.Double, 0, "NU_PUNTOS"))
        uComm.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        uComm.Parameters.Add(New OleDbParameter("Original_ID_CRITERIO", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "ID_CRITERIO", System.Data.DataRowVersion.Original, Nothing))
        uComm.Parameters.Add(New OleDbParameter("Original_LG_CRITERIO", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "LG_CRITERIO", System.Data.DataRowVersion.Original, Nothing))
        uComm.Parameters.Add(New OleDbParameter("Original_LG_CRITERIO1", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "LG_CRITERIO", System.Data.DataRowVersion.Original, Nothing))
        uComm.Parameters.Add(New OleDbParameter("Original_NU_PUNTOS", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, 0, 0, "NU_PUNTOS", System.Data.DataRowVersion.Original, Nothing))

        ' The points test uses the same iif as the select, so a row stored with NULL points,
        ' loaded as 0, still matches: iif gives 0, and the original 0 equals it.
        dComm.CommandText = "DELETE FROM PATCR_BAREMA_SOL WHERE (ID_SOLICITUD = ?) AND (ID_CRITERIO = ?) " & _
                              " AND (LG_CRITERIO = ? OR ? IS NULL AND LG_CRITERIO IS NULL) " & _
                              "AND (iif( NU_PUNTOS > 0, NU_PUNTOS, 0.00) = ?) "
        ' The parameters fill the placeholders in order: request, criterion, LG_CRITERIO twice for
        ' the NULL test, then the loaded points.
        dComm.Parameters.Add(New OleDbParameter("Original_ID_SOLICITUD", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "ID_SOLICITUD", System.Data.DataRowVersion.Original, Nothing))
        dComm.Parameters.Add(New OleDbParameter("Original_ID_CRITERIO", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "ID_CRITERIO", System.Data.DataRowVersion.Original, Nothing))
        dComm.Parameters.Add(New OleDbParameter("Original_LG_CRITERIO", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "LG_CRITERIO", System.Data.DataRowVersion.Original, Nothing))
        dComm.Parameters.Add(New OleDbParameter("Original_LG_CRITERIO1", OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, 0, 0, "LG_CRITERIO", System.Data.DataRowVersion.Original, Nothing))
        dComm.Parameters.Add(New OleDbParameter("Original_NU_PUNTOS", OleDbType.Double, 0, System.Data.ParameterDirection.Input, False, 0, 0, "NU_PUNTOS", System.Data.DataRowVersion.Original, Nothing))
        dComm.Connection = conn

        adaptador.DeleteCommand = dComm
        adaptador.InsertCommand = iComm
        adaptador.SelectCommand = mComm
        adaptador.UpdateCommand = uComm

        Return adaptador

    End Function
    ''' <summary>
    ''' Builds a read-only report adapter; the inner join keeps only scored rows that have a
    ''' matching criterion description.
    ''' </summary>
    Private Function GetAdapterCriteriosValoracionReport(ByVal idSolicitud As Integer) As OleDbDataAdapter

        Dim adaptador As New OleDbDataAdapter
        Dim mComm As New OleDbCommand

        ' Consulta para recuperar la información
        mComm.CommandText = "SELECT ID_SOLICITUD, PATCP_CRITERIOS_BARE.ID_CRITERIO as ID_CRITERIO, " & _
        " DS_CRITERIO, LG_CRITERIO, NU_PUNTOS " & _
        " FROM   PATCP_CRITERIOS_BARE INNER JOIN PATCR_BAREMA_SOL ON PATCP_CRITERIOS_BARE.ID_CRITERIO = PATCR_BAREMA_SOL.ID_CRITERIO " & _
        " WHERE 1=1 "

        ' WHERE 1=1 lets this condition always start with AND; with idSolicitud 0 every request's
        ' criteria are returned, and the id is written into the text instead of a parameter.
        If idSolicitud <> 0 Then
            mComm.CommandText = mComm.CommandText & " AND ID_SOLICITUD= " & idSolicitud
        End If

        ' Sorts by column position, here ID_SOLICITUD and then ID_CRITERIO.
        mComm.CommandText = mComm.CommandText & " ORDER BY 1,2"

        mComm.Connection = conn

        adaptador.SelectCommand = mComm

        Return adaptador

    End Function
	
#End Region


#Region "Declarativas Solicitud Report BARE"

    ''' <summary>
    ''' Loads declarations with their descriptions for the report, optionally narrowed by an extra
    ''' SQL condition.
    ''' </summary>
    Public Function ObtenerDeclarativasReport(ByVal idSolicitud As Integer, Optional ByVal sFiltro As String = "") As BOL.dsDeclarativasSolicitud

        Dim Ds As New BOL.dsDeclarativasSolicitud
        Dim Adap As New OleDbDataAdapter()

        Adap = GetAdapterDeclarativasReport(idSolicitud, sFiltro)

        Ds.Tables.Add()

        Adap.Fill(Ds.Tables(0))

        Return Ds

    End Function

    ''' <summary>
    ''' Builds a read-only adapter joining declaration descriptions to each request's declaration
    ''' rows.
    ''' </summary>
    Private Function GetAdapterDeclarativasReport(ByVal idSolicitud As Integer, Optional ByVal sFiltro As String = "") As OleDbDataAdapter
        Dim adaptador As New OleDbDataAdapter
        Dim mComm As New OleDbCommand
        ' Consulta para recuperar la información
        mComm.CommandText = "SELECT LG_DECLARATIVA, DS_DECLARATIVA, PATCR_DECLARATIVAS_SOLICITUD.ID_SOLICITUD AS ID_SOLICITUD, " & _
        "PATCD_DECLARATIVAS.ID_DECLARATIVA  AS ID_DECLARATIVA  " & _
        "FROM PATCD_DECLARATIVAS INNER JOIN PATCR_DECLARATIVAS_SOLICITUD " & _
        "ON PATCD_DECLARATIVAS.ID_DECLARATIVA = PATCR_DECLARATIVAS_SOLICITUD.ID_DECLARATIVA  " & _
        "WHERE 1=1 "

        If idSolicitud <> 0 Then
            ' The column is qualified because ID_SOLICITUD and ID_DECLARATIVA are selected through
            ' aliases over the two joined tables.
            mComm.CommandText = mComm.CommandText & " AND PATCR_DECLARATIVAS_SOLICITUD.ID_SOLICITUD= " & idSolicitud
        End If

        ' sFiltro is appended verbatim as one more AND condition, so it must be a complete SQL
        ' expression over the joined tables; an empty string adds nothing.
        If sFiltro <> "" Then
            mComm.CommandText = mComm.CommandText & " AND " & sFiltro
        End If

        ' Positions 3 and 4 are the ID_SOLICITUD and ID_DECLARATIVA aliases, so rows are grouped
        ' by request and then ordered by declaration.
        mComm.CommandText = mComm.CommandText & " ORDER BY 3,4"

        mComm.Connection = conn

        adaptador.SelectCommand = mComm

        Return adaptador

    End Function
#End Region

    ''' <summary>
    ''' Loads the general information of one request with the same append and fill steps as the
    ''' other Obtener methods.
    ''' </summary>
    Public Function ObtenerInfoGeneral(ByVal idSolicitud As Integer) As BOL.dsInfoGeneral

        Dim Ds As New BOL.dsInfoGeneral
        Dim Adap As New OleDbDataAdapter()

        Adap = GetAdapterInfoGeneral(idSolicitud)

        Ds.Tables.Add()

        Adap.Fill(Ds.Tables(0))

        Return Ds

    End Function


    ''' <summary>
    ''' Saves general-information changes through the adapter from GetAdapterInfoGeneral, returning
    ''' False after showing the message on any error.
    ''' </summary>
    Public Function GuardarInfoGeneral(ByVal ds As BOL.dsInfoGeneral, ByVal idSolicitud As Integer) As Boolean

        Dim blnGuardo As Boolean = False
        Dim Adap As New OleDbDataAdapter()

        Adap = GetAdapterInfoGeneral(idSolicitud)

        Try
            Adap.Update(ds, ds.Tables(0).TableName)
            blnGuardo = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return blnGuardo
    End Function

End Class
