' Loads the data of one application from an OleDb source into datasets and saves its attached
' documents. Each loader asks a GetAdapter helper of the partial class for the adapter of one
' section and fills one table with it, so a dataset grows one table per section. The dataset
' builders pick which sections to load from a type code and a flag. ObtieneSiguienteId hands out
' the next key, and its command goes through AsignarTransaccion on the shared conn. Some methods
' catch errors and show them in a message box, while the dataset builders let errors reach the
' caller.
Imports System.Data.OleDb
Imports System.Convert
Imports System.Windows.Forms

Partial Public Class Solicitudes


#Region "Solicitudes Generales + Ann II"
    ''' <summary>
    ''' Fills the first table of the typed dataset. Any error is only shown, and the dataset is
    ''' still returned, so the caller cannot tell a failed load from an empty one.
    ''' </summary>
    Public Function ObtenerSolicitud(ByVal tipo As Integer, ByVal idSolicitud As Integer) As BOL.dsSolicitudes
        Dim ds As BOL.dsSolicitudes = New BOL.dsSolicitudes()
        Try
            Dim da As New OleDbDataAdapter()
            da = GetAdapterSolicitud(tipo, idSolicitud, False)
            da.Fill(ds.Tables(0))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Works like ObtenerSolicitud but for the report dataset, passing decreto through to the
    ''' adapter helper; when decreto is omitted it is 0.
    ''' </summary>
    Public Function ObtenerSolicitudReport(ByVal tipo As Integer, ByVal idSolicitud As Integer, Optional ByVal decreto As Integer = 0) As BOL.dsSolicitudesAnt
        Dim ds As BOL.dsSolicitudesAnt = New BOL.dsSolicitudesAnt()
        Try
            Dim da As New OleDbDataAdapter()
            da = GetAdapterSolicitudReport(tipo, idSolicitud, decreto)
            da.Fill(ds.Tables(0))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Builds an untyped dataset with one named table per section. Each table is added empty before
    ''' it is filled, so it exists even when it has no rows. There is no Try, so the first failing
    ''' fill leaves the method with an exception and no dataset. When alega is True a smaller set of
    ''' sections is loaded and the concept codes are remapped.
    ''' </summary>
    Public Function ObtenerGeneracionSolicitud(ByVal tipo As Integer, ByVal idSolicitud As Integer, Optional ByVal alega As Boolean = False) As DataSet
        Dim ds As New dataSet
        Dim da As New OleDbDataAdapter

        If Not alega Then
            ds.Tables.Add("PATCD_SOLICITUDES")
            da = GetAdapterSolicitud(tipo, idSolicitud, False)
            da.Fill(ds.Tables("PATCD_SOLICITUDES"))

            ds.Tables.Add("PATCR_DECLARATIVAS_SOLICITUD")
            da = GetAdapterDatosDeclarativas(idSolicitud)
            da.Fill(ds.Tables("PATCR_DECLARATIVAS_SOLICITUD"))

            ds.Tables.Add("PATCR_DOCUMENTOS_SOLICITUD")
            da = GetAdapterDocAsociada(idSolicitud)
            da.Fill(ds.Tables("PATCR_DOCUMENTOS_SOLICITUD"))

            ds.Tables.Add("PATCD_INFO_GENERAL")
            da = GetAdapterInfoGeneral(idSolicitud)
            da.Fill(ds.Tables("PATCD_INFO_GENERAL"))

            ds.Tables.Add("PATCD_TITULARES")
            da = GetAdapterTitulares(idSolicitud)
            da.Fill(ds.Tables("PATCD_TITULARES"))

            ds.Tables.Add("PATCD_DISTRIBUCIONES_ANUAL")
            da = GetAdapterDistAnual(idSolicitud, "")
            da.Fill(ds.Tables("PATCD_DISTRIBUCIONES_ANUAL"))

            ds.Tables.Add("PATCD_SUBVENCIONES_RELACIONADA")
            da = GetAdapterSubvenciones(idSolicitud, False)
            da.Fill(ds.Tables("PATCD_SUBVENCIONES_RELACIONADA"))

            ds.Tables.Add("PATCD_DESC_INVERSION")
            da = GetAdapterInversionesGastos(idSolicitud, False)
            da.Fill(ds.Tables("PATCD_DESC_INVERSION"))

            ds.Tables.Add("PATCD_INFO_ECONOMICA")
            da = GetAdapterInfoEconomica(idSolicitud)
            da.Fill(ds.Tables("PATCD_INFO_ECONOMICA"))

            ds.Tables.Add("PATCD_CREACIONES_EMPLEO")
            da = GetAdapterEmpleo(idSolicitud, "")
            da.Fill(ds.Tables("PATCD_CREACIONES_EMPLEO"))

            ' The section choice reads the first loaded row of PATCD_SOLICITUDES, so that table
            ' must hold at least one row. Otherwise Rows(0) throws. Types 1 and 5 add the balance
            ' table.
            If ds.Tables("PATCD_SOLICITUDES").Rows(0)("CD_TIPO_SOLICITUD") = 1 Or ds.Tables("PATCD_SOLICITUDES").Rows(0)("CD_TIPO_SOLICITUD") = 5 Then
                ds.Tables.Add("PATCR_BALANCES_CUENTA")
                da = GetAdapterBalance(idSolicitud, "", 0)
                da.Fill(ds.Tables("PATCR_BALANCES_CUENTA"))
            End If

            ds.Tables.Add("PATCD_INFO_COMERCIAL")
            da = GetAdapterInfoComercial(idSolicitud, -1)
            da.Fill(ds.Tables("PATCD_INFO_COMERCIAL"))

            ds.Tables.Add("PATCD_MODELOS_IC")
            da = GetAdapterModeloIC(idSolicitud, -1D, -1D)
            da.Fill(ds.Tables("PATCD_MODELOS_IC"))

            ds.Tables.Add("PATCD_MODELOS_IC03")
            da = GetAdapterModeloIC03(idSolicitud, -1D)
            da.Fill(ds.Tables("PATCD_MODELOS_IC03"))

            ' And/Or here do not short-circuit, so both columns are read. The Article 14 table is
            ' added only for type 1 together with decreto 10.
            If ds.Tables("PATCD_SOLICITUDES").Rows(0)("CD_TIPO_SOLICITUD") = 1 And ds.Tables("PATCD_SOLICITUDES").Rows(0)("CD_DECRETO") = 10 Then
                ds.Tables.Add("PATCD_ARTICULO_14")
                da = GetAdapterArticulo14(idSolicitud, -1)
                da.Fill(ds.Tables("PATCD_ARTICULO_14"))
            End If

            ds.Tables.Add("PATCD_INFO_TECNICA")
            da = GetAdapterInfoTecnica(idSolicitud, -1)
            da.Fill(ds.Tables("PATCD_INFO_TECNICA"))

            ' Uses the same type 1 or 5 rule as the balance table, this time to add the
            ' constructions table.
            If ds.Tables("PATCD_SOLICITUDES").Rows(0)("CD_TIPO_SOLICITUD") = 1 Or ds.Tables("PATCD_SOLICITUDES").Rows(0)("CD_TIPO_SOLICITUD") = 5 Then
                ds.Tables.Add("PATCR_CONSTRUCCIONES")
                da = GetAdapterConstrucciones(idSolicitud, -1D)
                da.Fill(ds.Tables("PATCR_CONSTRUCCIONES"))
            End If

            ds.Tables.Add("PATCR_RESUMEN_INVERSION")
            da = GetAdapterResumenInversiones(idSolicitud, -1D)
            da.Fill(ds.Tables("PATCR_RESUMEN_INVERSION"))

            ds.Tables.Add("PATCD_INFORMACION_RLT")
            da = GetAdapterInfoRLT(idSolicitud)
            da.Fill(ds.Tables("PATCD_INFORMACION_RLT"))

            ds.Tables.Add("PATCD_SOLICITUDES_INICIO_INV")
            da = GetAdapterSolInicioInv(idSolicitud)
            da.Fill(ds.Tables("PATCD_SOLICITUDES_INICIO_INV"))

            ds.Tables.Add("PATCR_BAREMA_SOL")
            da = GetAdapterDatosCriteriosValoracion(idSolicitud)
            da.Fill(ds.Tables("PATCR_BAREMA_SOL"))

            ds.Tables.Add("PATCD_ALEGACIONES")
            da = GetAdapterAlegaciones(idSolicitud)
            da.Fill(ds.Tables("PATCD_ALEGACIONES"))

            ds.Tables.Add("PATCR_REL_INVERSION")
            da = GetAdapterRelInversion(idSolicitud, -1D, 0L)
            da.Fill(ds.Tables("PATCR_REL_INVERSION"))
        Else
            ' Codigo para Alegaciones
            ds.Tables.Add("PATCD_ALEGACIONES")
            ' This branch has no PATCD_SOLICITUDES table, so the type used below comes from the
            ' tipo parameter instead of the stored row.
            da = GetAdapterAlegaciones(idSolicitud)
            da.Fill(ds.Tables("PATCD_ALEGACIONES"))

            ds.Tables.Add("PATCD_INFO_GENERAL")
            da = GetAdapterInfoGeneral(idSolicitud)
            da.Fill(ds.Tables("PATCD_INFO_GENERAL"))

            ds.Tables.Add("PATCD_TITULARES")
            da = GetAdapterTitulares(idSolicitud)
            da.Fill(ds.Tables("PATCD_TITULARES"))

            ds.Tables.Add("PATCD_DISTRIBUCIONES_ANUAL")
            da = GetAdapterDistAnual(idSolicitud, "")
            da.Fill(ds.Tables("PATCD_DISTRIBUCIONES_ANUAL"))

            ds.Tables.Add("PATCD_INFO_ECONOMICA")
            da = GetAdapterInfoEconomica(idSolicitud)
            da.Fill(ds.Tables("PATCD_INFO_ECONOMICA"))

            ds.Tables.Add("PATCD_CREACIONES_EMPLEO")
            da = GetAdapterEmpleo(idSolicitud, "")
            da.Fill(ds.Tables("PATCD_CREACIONES_EMPLEO"))

            ' Unlike the other branch, this checks the caller's tipo, so a tipo that differs from
            ' the stored type changes which tables are loaded.
            If tipo = 1 Or tipo = 5 Then
                ds.Tables.Add("PATCR_BALANCES_CUENTA")
                da = GetAdapterBalance(idSolicitud, "", 0)
                da.Fill(ds.Tables("PATCR_BALANCES_CUENTA"))
            End If

            ds.Tables.Add("PATCD_INFO_COMERCIAL")
            da = GetAdapterInfoComercial(idSolicitud, -1)
            da.Fill(ds.Tables("PATCD_INFO_COMERCIAL"))

            ds.Tables.Add("PATCD_MODELOS_IC")
            da = GetAdapterModeloIC(idSolicitud, -1D, -1D)
            da.Fill(ds.Tables("PATCD_MODELOS_IC"))

            ds.Tables.Add("PATCD_MODELOS_IC03")
            da = GetAdapterModeloIC03(idSolicitud, -1D)
            da.Fill(ds.Tables("PATCD_MODELOS_IC03"))

            ds.Tables.Add("PATCD_INFO_TECNICA")
            da = GetAdapterInfoTecnica(idSolicitud, -1)
            da.Fill(ds.Tables("PATCD_INFO_TECNICA"))

            If tipo = 1 Or tipo = 5 Then
                ds.Tables.Add("PATCR_CONSTRUCCIONES")
                da = GetAdapterConstrucciones(idSolicitud, -1D)
                da.Fill(ds.Tables("PATCR_CONSTRUCCIONES"))
            End If

            'Resumen Solicitud Inversión
            ds.Tables.Add("PATCR_RESUMEN_INVERSION")
            da = GetAdapterResumenInversiones(idSolicitud, -1D)
            da.Fill(ds.Tables("PATCR_RESUMEN_INVERSION"))
            ' The remap runs after the fill, so the loaded rows carry the new codes. Those rows
            ' end up Modified in memory.
            CambiarConceptosResumenDecr18(ds, "PATCR_RESUMEN_INVERSION", "ID_CONCEPTO")

            ds.Tables.Add("PATCR_DOCUMENTOS_SOLICITUD")
            da = GetAdapterDocAsociada(idSolicitud)
            da.Fill(ds.Tables("PATCR_DOCUMENTOS_SOLICITUD"))

            ds.Tables.Add("PATCR_REL_INVERSION")
            da = GetAdapterRelInversion(idSolicitud, -1D, 0L)
            da.Fill(ds.Tables("PATCR_REL_INVERSION"))
            ' Applies the same remap to the investment relation rows, which are also left
            ' Modified.
            CambiarConceptosResumenDecr18(ds, "PATCR_REL_INVERSION", "ID_CONCEPTO")

        End If

        Return ds
    End Function
    ''' <summary>
    ''' Remaps concept codes 163 to 170 onto 260 to 267 by adding 97, so 165 becomes 262. Every row
    ''' with each code changes. The changed rows become Modified in memory and are not saved here.
    ''' Errors are shown and leave any remaining codes unmapped.
    ''' </summary>
    Private Sub CambiarConceptosResumenDecr18(ByRef ds As DataSet, ByVal sTabla As String, ByVal sCampo As String)
        ' The target codes 260 to 267 lie outside 163 to 170, so no later filter picks up a row
        ' that an earlier step already changed. Each row therefore changes at most once, whatever
        ' order the steps run in.
        Try
            Dim dUpd() As DataRow

            ' The filter text is built by joining strings, for example "ID_CONCEPTO= 163", so
            ' sCampo must be a valid column name in the table.
            dUpd = ds.Tables(sTabla).Select(sCampo & "= 163")
            For Each r As DataRow In dUpd : r(sCampo) = 260 : Next
            dUpd = ds.Tables(sTabla).Select(sCampo & "= 164")
            For Each r As DataRow In dUpd : r(sCampo) = 261 : Next
            dUpd = ds.Tables(sTabla).Select(sCampo & "= 165")
            For Each r As DataRow In dUpd : r(sCampo) = 262 : Next
            dUpd = ds.Tables(sTabla).Select(sCampo & "= 166")
            For Each r As DataRow In dUpd : r(sCampo) = 263 : Next
            dUpd = ds.Tables(sTabla).Select(sCampo & "= 167")
            For Each r As DataRow In dUpd : r(sCampo) = 264 : Next
            dUpd = ds.Tables(sTabla).Select(sCampo & "= 168")
            For Each r As DataRow In dUpd : r(sCampo) = 265 : Next
            dUpd = ds.Tables(sTabla).Select(sCampo & "= 169")
            For Each r As DataRow In dUpd : r(sCampo) = 266 : Next
            dUpd = ds.Tables(sTabla).Select(sCampo & "= 170")
            For Each r As DataRow In dUpd : r(sCampo) = 267 : Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
#End Region

#Region "Solicitudes Anexo I"

    ''' <summary>
    ''' Loads only five sections: the application, its declarations, related grants, the investment
    ''' description and the scoring criteria. Errors reach the caller unhandled.
    ''' </summary>
    Public Function ObtenerGeneracionAnexoI(ByVal tipo As Integer, ByVal idSolicitud As Integer) As DataSet
        'funcion para obtener los datos de un concurso de anexo I
        Dim ds As New dataSet
        Dim da As New OleDbDataAdapter

        ds.Tables.Add("PATCD_SOLICITUDES")
        da = GetAdapterSolicitud(tipo, idSolicitud, False)
        da.Fill(ds.Tables("PATCD_SOLICITUDES"))

        ds.Tables.Add("PATCR_DECLARATIVAS_SOLICITUD")
        da = GetAdapterDatosDeclarativas(idSolicitud)
        da.Fill(ds.Tables("PATCR_DECLARATIVAS_SOLICITUD"))

        ds.Tables.Add("PATCD_SUBVENCIONES_RELACIONADA")
        da = GetAdapterSubvenciones(idSolicitud, False)
        da.Fill(ds.Tables("PATCD_SUBVENCIONES_RELACIONADA"))

        ds.Tables.Add("PATCD_DESC_INVERSION")
        da = GetAdapterInversionesGastos(idSolicitud, False)
        da.Fill(ds.Tables("PATCD_DESC_INVERSION"))

        ds.Tables.Add("PATCR_BAREMA_SOL")
        da = GetAdapterDatosCriteriosValoracion(idSolicitud)
        da.Fill(ds.Tables("PATCR_BAREMA_SOL"))


        Return ds
    End Function

#End Region

    ''' <summary>
    ''' Returns the next key for a table by reading the whole column through the shared connection
    ''' and transaction.
    ''' </summary>
    Public Function ObtieneSiguienteId(tabla As String, col As String, Optional nuevo As Boolean = False) As Integer
        Dim idNueva As Integer = 0
        Try
            Dim da As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            ' The table and column names are pasted into the SQL text, so they must be valid
            ' identifiers in the source.
            cmd.CommandText = "SELECT " & col & " FROM " & tabla
            If nuevo Then
                ' In nuevo mode only negative keys are read, smallest first. The smallest minus
                ' one becomes the new key. For example, existing keys -1 and -3 give -4.
                cmd.CommandText = cmd.CommandText & " WHERE " & col & " <0 ORDER BY " & col & " ASC"
            Else
                ' Otherwise the keys are read largest first, and the largest plus one is returned.
                ' For example, a largest key of 41 gives 42.
                cmd.CommandText = cmd.CommandText & " ORDER BY " & col & " DESC"
            End If
            cmd.Connection = conn
            ' Registering the command with AsignarTransaccion lets the read join the open
            ' transaction, if there is one.
            AsignarTransaccion(cmd)
            da.SelectCommand = cmd
            Dim dt As New DataSet()
            da.Fill(dt)
            If nuevo = True Then
                ' An empty result starts the negative series at -1.
                If dt.Tables(0).Rows.Count = 0 Then
                    idNueva = -1
                Else
                    idNueva = dt.Tables(0).Rows(0)(col) - 1
                End If
            Else
                ' An empty result starts the positive series at 1.
                If dt.Tables(0).Rows.Count = 0 Then
                    idNueva = 1
                Else
                    idNueva = dt.Tables(0).Rows(0)(col) + 1
                End If
            End If

        Catch ex As Exception

        End Try
        ' Any error is swallowed and 0 is returned. Zero is neither a negative nor a positive key
        ' that the two modes can produce, so callers can check for it.
        Return idNueva
    End Function

    ''' <summary>
    ''' Returns the application's attached documents in the typed document dataset.
    ''' </summary>
    Public Function ObtenerDocAsociada(ByVal idSolicitud As Integer) As BOL.dsDocSolicitud
        'Funcion para obtener los Documentos Asociados
        Dim ds As BOL.dsDocSolicitud = New BOL.dsDocSolicitud()
        Dim da As New OleDbDataAdapter

        da = GetAdapterDocAsociada(idSolicitud)
        ' Fill writes to Tables(0). That is the table added here only when the dataset had no
        ' tables before.
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function



    ''' <summary>
    ''' Saves the changes in the dataset's first table with the adapter for the same application.
    ''' Inserts, updates or deletes are chosen by each row's RowState.
    ''' </summary>
    Public Function GuardarDocAsociada(ByVal ds As BOL.dsDocSolicitud, ByVal idSolicitud As Integer) As Boolean
        ' The Boolean is set from 0 and 1, which VB converts to False and True.
        Dim resultado As Boolean = 0
        Dim ad As New OleDbDataAdapter
        ad = GetAdapterDocAsociada(idSolicitud)

        Try
            ' The first table's own name is passed as the source table. If the adapter lacks the
            ' command needed for a changed row, Update throws, the message is shown and False is
            ' returned.
            ad.Update(ds, ds.Tables(0).TableName)
            resultado = 1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function


End Class
