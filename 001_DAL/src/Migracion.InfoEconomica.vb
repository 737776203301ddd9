' Moves records between OleDb tables and BOL typed datasets, with one region per table. In each
' region a public Obtener method fills a dataset, a public Guardar method writes it back, and a
' private GetAdapter method builds the OleDbDataAdapter that both of them use. The adapter
' builders shown create a fresh adapter on every call, with select and insert commands bound to
' the class's conn field, so no adapter state is kept between calls. Some Obtener methods take a
' version string and replace the select text with an older column set before filling. The Guardar
' methods catch any exception, show its message in a message box and return False instead of
' rethrowing.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports BOL

Partial Public Class Migracion

#Region "Información Económica"

    ''' <summary>
    ''' Returns a new dsInfoEconomica filled from PATCD_INFO_ECONOMICA. The version string picks
    ''' which column list the select uses, and the choice is made only by overwriting the
    ''' CommandText of the adapter from GetAdapterInfoEconomica. The parameters and connection stay
    ''' as built, so the insert command is unaffected.
    ''' </summary>
    Public Function ObtenerInfoEconomica(ByVal version As String) As BOL.dsInfoEconomica

        Dim ds As New BOL.dsInfoEconomica
        Dim da As New OleDbDataAdapter
        da = Me.GetAdapterInfoEconomica

        ' An empty version changes nothing, so Fill below runs the adapter's default query, which
        ' includes both FH_CIERRE_EJERCICIO columns and the stored TX_ values.
        If version = "" Then
            'No seleccionamos nada
        Else
            ' "-1" is matched as an exact string before any digit parsing, so it never reaches the
            ' Substring check in the Else branch.
            If version = "-1" Then
                ' The FH_CIERRE_EJERCICIO_312 and FH_CIERRE_EJERCICIO_315 columns are left out.
                ' Each doubled quote pair in the VB text becomes one quote pair in the SQL, so
                ' every TX_ column from TX_ASAMBLEA_GENERAL on is a constant literal aliased to
                ' the stored column's name rather than read from the table. The filled table still
                ' gets all those TX_ columns.
                da.SelectCommand.CommandText = "SELECT " & _
                "ID_SOLICITUD, " & _
                "LB_INVERSION_PREVISTA, " & _
                "LB_OBJETIVO_INVERSION, " & _
                "LB_RELACION_PRODUCTOR, " & _
                "LG_PROVISIONAL, " & _
                "NU_AMPLIACION_CAPITAL, " & _
                "NU_BENEFICIOS, " & _
                "NU_MESES_PERIODO1, " & _
                "NU_MESES_PERIODO2, " & _
                "NU_MESES_PERIODO3, " & _
                "NU_OTRAS_SUBVENCION, " & _
                "NU_OTROS_PROPIOS, " & _
                "NU_PRESTAMOS, " & _
                "NU_SUBVENCION_CAPITAL, " & _
                "TX_ACTIVIDAD_INVERSION, " & _
                " """" AS TX_ASAMBLEA_GENERAL, " & _
                """"" AS TX_CONSEJO_RECTOR," & _
                """"" AS TX_DIRECTOR, " & _
                """"" AS TX_ENCARGADO_MANTENIMIENTO, " & _
                """"" AS TX_ENCARGADO_PROCESO, " & _
                """"" AS TX_INTERVENTORES, " & _
                """"" AS TX_JEFE_ADMINISTRACION, " & _
                """"" AS TX_JEFE_SECCION, " & _
                """"" AS TX_PERSONAL_FABRICACION, " & _
                """"" AS TX_TITULO_INVERSION " & _
                "FROM PATCD_INFO_ECONOMICA"
            Else
                ' The second character of version is read as the digit, so for "37" the 7 is
                ' compared. A version shorter than two characters throws
                ' ArgumentOutOfRangeException, and a non-digit in that place throws
                ' InvalidCastException, both before any query runs. Digits 8 and 9, like a first
                ' digit above 8, fall through and keep the adapter's default query.
                If ObtenerPrimerDigitoVersion(version) <= 8 And CType(version.Substring(1, 1), Integer) < 8 Then
                    ' This is the same column list as the default select minus the two
                    ' FH_CIERRE_EJERCICIO columns, and here the TX_ columns are read from the
                    ' table. Rows filled this way carry no FH_ values for the insert parameters
                    ' that map to them.
                    da.SelectCommand.CommandText = "SELECT " & _
                    "ID_SOLICITUD, " & _
                    "LB_INVERSION_PREVISTA, " & _
                    "LB_OBJETIVO_INVERSION, " & _
                    "LB_RELACION_PRODUCTOR, " & _
                    "LG_PROVISIONAL, " & _
                    "NU_AMPLIACION_CAPITAL, " & _
                    "NU_BENEFICIOS, " & _
                    "NU_MESES_PERIODO1, " & _
                    "NU_MESES_PERIODO2, " & _
                    "NU_MESES_PERIODO3, " & _
                    "NU_OTRAS_SUBVENCION, " & _
                    "NU_OTROS_PROPIOS, " & _
                    "NU_PRESTAMOS, " & _
                    "NU_SUBVENCION_CAPITAL, " & _
                    "TX_ACTIVIDAD_INVERSION, " & _
                    "TX_ASAMBLEA_GENERAL, " & _
                    "TX_CONSEJO_RECTOR, " & _
                    "TX_DIRECTOR, " & _
                    "TX_ENCARGADO_MANTENIMIENTO, " & _
                    "TX_ENCARGADO_PROCESO, " & _
                    "TX_INTERVENTORES, " & _
                    "TX_JEFE_ADMINISTRACION, " & _
                    "TX_JEFE_SECCION, " & _
                    "TX_PERSONAL_FABRICACION, " & _
                    "TX_TITULO_INVERSION " & _
                    "FROM PATCD_INFO_ECONOMICA"
                End If

            End If
        End If

        ' ds.Tables(0) is the dataset's first table. The adapter opens and closes the connection
        ' itself when it is closed. Result columns that the table lacks are added under the
        ' adapter's default missing-schema handling.
        da.Fill(ds.Tables(0))

        Return ds
    End Function

    ''' <summary>
    ''' Writes the rows of ds.Tables(0) through the InsertCommand built by GetAdapterInfoEconomica.
    ''' It returns True only when Update finishes without an exception. Only an insert command is
    ''' configured, so a modified or deleted row makes Update throw, and that lands in the Catch.
    ''' </summary>
    Public Function GuardarInfoEconomica(ByVal ds As BOL.dsInfoEconomica) As Boolean
        Dim flag As Boolean = False
        Dim da As New OleDbDataAdapter
        da = Me.GetAdapterInfoEconomica

        Try
            ' Update looks up the table by its own name, so the table name has to be the one the
            ' dataset already holds. Rows are sent one at a time with no transaction, so rows
            ' inserted before a failing row stay in the database.
            da.Update(ds, ds.Tables(0).TableName)
            flag = True
        Catch ex As Exception
            ' The error is shown to the user, not rethrown. Callers only see the False return
            ' value and never the exception itself.
            MessageBox.Show(ex.Message)
        End Try

        Return flag
    End Function

    ''' <summary>
    ''' Builds a new adapter on every call, with a select over every column of PATCD_INFO_ECONOMICA
    ''' and a positional insert. No update or delete command is created.
    ''' </summary>
    Private Function GetAdapterInfoEconomica() As OleDbDataAdapter
        Dim da As New OleDbDataAdapter()
        Dim selectQuery As New OleDbCommand()
        Dim insertQuery As New OleDbCommand()

        selectQuery.CommandText = "SELECT " & _
                                    "FH_CIERRE_EJERCICIO_312, " & _
                                    "FH_CIERRE_EJERCICIO_315, " & _
                                    "ID_SOLICITUD, " & _
                                    "LB_INVERSION_PREVISTA, " & _
                                    "LB_OBJETIVO_INVERSION, " & _
                                    "LB_RELACION_PRODUCTOR, " & _
                                    "LG_PROVISIONAL, " & _
                                    "NU_AMPLIACION_CAPITAL, " & _
                                    "NU_BENEFICIOS, " & _
                                    "NU_MESES_PERIODO1, " & _
                                    "NU_MESES_PERIODO2, " & _
                                    "NU_MESES_PERIODO3, " & _
                                    "NU_OTRAS_SUBVENCION, " & _
                                    "NU_OTROS_PROPIOS, " & _
                                    "NU_PRESTAMOS, " & _
                                    "NU_SUBVENCION_CAPITAL, " & _
                                    "TX_ACTIVIDAD_INVERSION, " & _
                                    "TX_ASAMBLEA_GENERAL, " & _
                                    "TX_CONSEJO_RECTOR, " & _
                                    "TX_DIRECTOR, " & _
                                    "TX_ENCARGADO_MANTENIMIENTO, " & _
                                    "TX_ENCARGADO_PROCESO, " & _
                                    "TX_INTERVENTORES, " & _
                                    "TX_JEFE_ADMINISTRACION, " & _
                                    "TX_JEFE_SECCION, " & _
                                    "TX_PERSONAL_FABRICACION, " & _
                                    "TX_TITULO_INVERSION " & _
                                    "FROM PATCD_INFO_ECONOMICA"
        ' The select and insert commands both use the class's conn field, so the adapter never
        ' owns or closes a connection of its own.
        selectQuery.Connection = Me.conn

        ' OleDb binds each ? by position, not by name. The 27 placeholders must therefore match
        ' the 27 listed columns in count and order, and the Parameters.Add calls below must follow
        ' the same order.
        insertQuery.CommandText = "INSERT INTO PATCD_INFO_ECONOMICA" & _
                    "(FH_CIERRE_EJERCICIO_312, FH_CIERRE_EJERCICIO_315, ID_SOLICITUD, LB_INVERSION_PREVISTA, LB_OBJETIVO_INVERSION, " & _
                    "LB_RELACION_PRODUCTOR, LG_PROVISIONAL, NU_AMPLIACION_CAPITAL, NU_BENEFICIOS, NU_MESES_PERIODO1, NU_MESES_PERIODO2, " & _
                    "NU_MESES_PERIODO3, NU_OTRAS_SUBVENCION, NU_OTROS_PROPIOS, NU_PRESTAMOS, NU_SUBVENCION_CAPITAL, TX_ACTIVIDAD_INVERSION, " & _
                    "TX_ASAMBLEA_GENERAL, TX_CONSEJO_RECTOR, TX_DIRECTOR, TX_ENCARGADO_MANTENIMIENTO, TX_ENCARGADO_PROCESO, TX_INTERVENTORES, TX_JEFE_ADMINISTRACION, TX_JEFE_SECCION, TX_PERSONAL_FABRICACION, " & _
                    "TX_TITULO_INVERSION) " & _
                    "VALUES (?, ?, ?, ?, ?, " & _
                    "?, ?, ?, ?, ?, ?, " & _
                    "?, ?, ?, ?, ?, ?, " & _
                    "?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"


        insertQuery.Connection = Me.conn

        ' Each parameter's last argument is its source column, so Update takes the value from the
        ' row column of that name. A size of 0 leaves the length to the value itself.
        insertQuery.Parameters.Add(New OleDbParameter("FH_CIERRE_EJERCICIO_312", OleDbType.DBDate, 0, "FH_CIERRE_EJERCICIO_312"))
        insertQuery.Parameters.Add(New OleDbParameter("FH_CIERRE_EJERCICIO_315", OleDbType.DBDate, 0, "FH_CIERRE_EJERCICIO_315"))
        insertQuery.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        insertQuery.Parameters.Add(New OleDbParameter("LB_INVERSION_PREVISTA", OleDbType.VarWChar, 0, "LB_INVERSION_PREVISTA"))
        insertQuery.Parameters.Add(New OleDbParameter("LB_OBJETIVO_INVERSION", OleDbType.VarWChar, 0, "LB_OBJETIVO_INVERSION"))

        insertQuery.Parameters.Add(New OleDbParameter("LB_RELACION_PRODUCTOR", OleDbType.VarWChar, 0, "LB_RELACION_PRODUCTOR"))
        insertQuery.Parameters.Add(New OleDbParameter("LG_PROVISIONAL", OleDbType.SmallInt, 0, "LG_PROVISIONAL"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_AMPLIACION_CAPITAL", OleDbType.Double, 0, "NU_AMPLIACION_CAPITAL"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_BENEFICIOS", OleDbType.Double, 0, "NU_BENEFICIOS"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_MESES_PERIODO1", OleDbType.SmallInt, 0, "NU_MESES_PERIODO1"))

        insertQuery.Parameters.Add(New OleDbParameter("NU_MESES_PERIODO2", OleDbType.SmallInt, 0, "NU_MESES_PERIODO2"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_MESES_PERIODO3", OleDbType.SmallInt, 0, "NU_MESES_PERIODO3"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_OTRAS_SUBVENCION", OleDbType.Double, 0, "NU_OTRAS_SUBVENCION"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_OTROS_PROPIOS", OleDbType.Double, 0, "NU_OTROS_PROPIOS"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_PRESTAMOS", OleDbType.Double, 0, "NU_PRESTAMOS"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_SUBVENCION_CAPITAL", OleDbType.Double, 0, "NU_SUBVENCION_CAPITAL"))

        ' For VarWChar parameters, a nonzero size caps how many characters are sent: 150 for this
        ' column and the title, and 160 for the other TX_ columns.
        insertQuery.Parameters.Add(New OleDbParameter("TX_ACTIVIDAD_INVERSION", OleDbType.VarWChar, 150, "TX_ACTIVIDAD_INVERSION"))
        insertQuery.Parameters.Add(New OleDbParameter("TX_ASAMBLEA_GENERAL", OleDbType.VarWChar, 160, "TX_ASAMBLEA_GENERAL"))
        insertQuery.Parameters.Add(New OleDbParameter("TX_CONSEJO_RECTOR", OleDbType.VarWChar, 160, "TX_CONSEJO_RECTOR"))
        insertQuery.Parameters.Add(New OleDbParameter("TX_DIRECTOR", OleDbType.VarWChar, 160, "TX_DIRECTOR"))
        insertQuery.Parameters.Add(New OleDbParameter("TX_ENCARGADO_MANTENIMIENTO", OleDbType.VarWChar, 160, "TX_ENCARGADO_MANTENIMIENTO"))

        insertQuery.Parameters.Add(New OleDbParameter("TX_ENCARGADO_PROCESO", OleDbType.VarWChar, 160, "TX_ENCARGADO_PROCESO"))
        insertQuery.Parameters.Add(New OleDbParameter("TX_INTERVENTORES", OleDbType.VarWChar, 160, "TX_INTERVENTORES"))
        insertQuery.Parameters.Add(New OleDbParameter("TX_JEFE_ADMINISTRACION", OleDbType.VarWChar, 160, "TX_JEFE_ADMINISTRACION"))
        insertQuery.Parameters.Add(New OleDbParameter("TX_JEFE_SECCION", OleDbType.VarWChar, 160, "TX_JEFE_SECCION"))

        insertQuery.Parameters.Add(New OleDbParameter("TX_PERSONAL_FABRICACION", OleDbType.VarWChar, 160, "TX_PERSONAL_FABRICACION"))
        insertQuery.Parameters.Add(New OleDbParameter("TX_TITULO_INVERSION", OleDbType.VarWChar, 150, "TX_TITULO_INVERSION"))

        da.InsertCommand = insertQuery
        da.SelectCommand = selectQuery

        Return da
    End Function

#End Region

#Region "Empleo"

    ''' <summary>
    ''' Returns a new dsEmpleo filled from PATCD_CREACIONES_EMPLEO. The version decides whether
    ''' CD_CALIFICACION is read from the table or replaced by the constant 0.
    ''' </summary>
    Public Function ObtenerEmpleo(ByVal version As String) As BOL.dsEmpleo

        Dim ds As New BOL.dsEmpleo
        Dim da As New OleDbDataAdapter
        da = Me.GetAdapterEmpleo

        Dim flagTieneCalificacion As Boolean

        ' ObtenerPrimerDigitoVersion runs even when the version is empty, because this call comes
        ' before the empty check below.
        Dim Primer_digito As Integer = ObtenerPrimerDigitoVersion(version)

        ' flagTieneCalificacion starts as False, and only a non-empty version whose first digit is
        ' below 5 sets it. For example, a result of 4 selects the constant 0 for CD_CALIFICACION,
        ' while 5 or more keeps the default query.
        If version = "" Then
            flagTieneCalificacion = False
        ElseIf Primer_digito < 5 Then
            flagTieneCalificacion = True
        End If

        ' When the flag is set, only the CD_CALIFICACION column changes. Every row then gets 0
        ' there, while TX_CALIFICACION is still read from the table.
        If flagTieneCalificacion = True Then
            da.SelectCommand.CommandText = "SELECT " & _
            "0 as CD_CALIFICACION, " & _
            "CD_TIPO_CREACION, " & _
            "ID_CONTADOR, " & _
            "ID_SOLICITUD, " & _
            "NU_PERIODO_DIAS, " & _
            "NU_PERSONAS, " & _
            "TX_CALIFICACION " & _
            "FROM PATCD_CREACIONES_EMPLEO"
        End If

        ' Tables.Add appends a new unnamed table at the end of the collection. If the dataset
        ' already holds a table, Tables(0) below stays that first table and the added one remains
        ' empty.
        ds.Tables.Add()
        da.Fill(ds.Tables(0))

        Return ds
    End Function

    ''' <summary>
    ''' Works like GuardarInfoEconomica, but with the PATCD_CREACIONES_EMPLEO adapter. It returns
    ''' False and shows a message box when Update throws, including for rows that need an update or
    ''' delete command.
    ''' </summary>
    Public Function GuardarEmpleo(ByVal ds As BOL.dsEmpleo) As Boolean

        Dim da As New OleDbDataAdapter
        Dim flag As Boolean = False

        da = Me.GetAdapterEmpleo

        Try
            da.Update(ds, ds.Tables(0).TableName)
            flag = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return flag
    End Function

    ''' <summary>
    ''' Builds the adapter for PATCD_CREACIONES_EMPLEO. The seven select columns, the seven insert
    ''' placeholders and the seven parameters all follow the same order.
    ''' </summary>
    Private Function GetAdapterEmpleo() As OleDbDataAdapter
        Dim da As New OleDbDataAdapter()
        Dim selectQuery As New OleDbCommand()
        Dim insertQuery As New OleDbCommand()

        selectQuery.CommandText = "SELECT CD_CALIFICACION, CD_TIPO_CREACION, ID_CONTADOR, ID_SOLICITUD, NU_PERIODO_DIAS, NU_PERSONAS, TX_CALIFICACION " & _
                                    "FROM PATCD_CREACIONES_EMPLEO"
        selectQuery.Connection = Me.conn

        insertQuery.CommandText = "INSERT INTO PATCD_CREACIONES_EMPLEO" & _
        "(CD_CALIFICACION, CD_TIPO_CREACION, ID_CONTADOR, ID_SOLICITUD, NU_PERIODO_DIAS, NU_PERSONAS, TX_CALIFICACION) " & _
         "VALUES (?, ?, ?, ?, ?, ?, ?)"
        insertQuery.Connection = Me.conn

        ' These parameters bind positionally to the seven ? marks. CD_TIPO_CREACION sends at most
        ' 1 character and TX_CALIFICACION at most 200.
        insertQuery.Parameters.Add(New OleDbParameter("CD_CALIFICACION", OleDbType.Integer, 0, "CD_CALIFICACION"))
        insertQuery.Parameters.Add(New OleDbParameter("CD_TIPO_CREACION", OleDbType.VarWChar, 1, "CD_TIPO_CREACION"))
        insertQuery.Parameters.Add(New OleDbParameter("ID_CONTADOR", OleDbType.Integer, 0, "ID_CONTADOR"))
        insertQuery.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_PERIODO_DIAS", OleDbType.Integer, 0, "NU_PERIODO_DIAS"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_PERSONAS", OleDbType.Double, 0, "NU_PERSONAS"))
        insertQuery.Parameters.Add(New OleDbParameter("TX_CALIFICACION", OleDbType.VarWChar, 200, "TX_CALIFICACION"))

        da.InsertCommand = insertQuery
        da.SelectCommand = selectQuery
        Return da
    End Function

#End Region

#Region "Balance de Cuenta"

    ''' <summary>
    ''' Returns a new dsBalanceDatos filled from PATCR_BALANCES_CUENTA. The version picks between
    ''' two older year-column layouts and the default layout, which has paired A and D columns.
    ''' </summary>
    Public Function ObtenerBalance(ByVal version As String) As BOL.dsBalanceDatos

        Dim ds As New BOL.dsBalanceDatos
        Dim da As New OleDbDataAdapter
        da = Me.GetAdapterBalance

        Dim Primer_digito As Integer

        ' An empty version skips the digit check entirely and keeps the default select, with
        ' NU_AGNO_1A through NU_AGNO_5D.
        If version <> "" Then
            Primer_digito = ObtenerPrimerDigitoVersion(version)

            ' A first digit below 6 reads three plain year columns, NU_AGNO_1 to NU_AGNO_3. For
            ' example, a result of 5 takes this branch, 7 takes the next one, and 8 or more keeps
            ' the default.
            If Primer_digito < 6 Then
                da.SelectCommand.CommandText = "SELECT " & _
                "CD_EPIGRAFE, " & _
                "CD_MODELO, " & _
                "CD_PLANTILLA," & vbCr & _
                " ID_SOLICITUD, " & _
                "LG_ACTIVO, " & _
                "NU_AGNO_1, " & _
                "NU_AGNO_2, " & _
                "NU_AGNO_3" & vbCr & _
                " FROM PATCR_BALANCES_CUENTA"
            ElseIf Primer_digito < 8 Then
                ' For first digits 6 and 7, the select reads five plain year columns, NU_AGNO_1 to
                ' NU_AGNO_5. The vbCr characters only act as whitespace between the SQL tokens.
                da.SelectCommand.CommandText = "SELECT " & _
                "CD_EPIGRAFE, " & _
                "CD_MODELO, " & _
                "CD_PLANTILLA," & vbCr & _
                " ID_SOLICITUD, " & _
                "LG_ACTIVO, " & _
                "NU_AGNO_1, " & _
                "NU_AGNO_2, " & _
                "NU_AGNO_3, " & _
                "NU_AGNO_4, " & _
                "NU_AGNO_5" & vbCr & _
                " FROM PATCR_BALANCES_CUENTA"
            End If
        End If

        ' Appends an empty table just as ObtenerEmpleo does. Fill still targets Tables(0).
        ds.Tables.Add()

        da.Fill(ds.Tables(0))


        Return ds
    End Function

    ''' <summary>
    ''' Saves ds.Tables(0) through the balance adapter's insert command. It returns True only if
    ''' Update completes, and otherwise shows the exception message and returns False.
    ''' </summary>
    Public Function GuardarBalance(ByVal ds As BOL.dsBalanceDatos) As Boolean
        Dim flag As Boolean = False

        Dim da As New OleDbDataAdapter
        da = Me.GetAdapterBalance

        Try
            da.Update(ds, ds.Tables(0).TableName)
            flag = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Builds the adapter for PATCR_BALANCES_CUENTA using the paired year layout: A columns for
    ''' years 1 to 3 and D columns for years 1 to 5. The 13 insert parameters follow the select's
    ''' column order.
    ''' </summary>
    Private Function GetAdapterBalance() As OleDbDataAdapter
        Dim da As New OleDbDataAdapter()
        Dim selectQuery As New OleDbCommand()
        Dim insertQuery As New OleDbCommand()

        ' The select, the insert column list and the parameters all name the same 13 columns.
        ' Changing one of them requires the same change in the other two to keep the ? positions
        ' aligned.
        selectQuery.CommandText = "SELECT CD_EPIGRAFE, CD_MODELO, CD_PLANTILLA, ID_SOLICITUD, LG_ACTIVO, " & _
                                    "NU_AGNO_1A, NU_AGNO_1D, NU_AGNO_2A, NU_AGNO_2D, NU_AGNO_3A, NU_AGNO_3D, " & _
                                    "NU_AGNO_4D, NU_AGNO_5D FROM PATCR_BALANCES_CUENTA"
        selectQuery.Connection = Me.conn

        insertQuery.CommandText = "INSERT INTO PATCR_BALANCES_CUENTA" & _
        "(CD_EPIGRAFE, CD_MODELO, CD_PLANTILLA, ID_SOLICITUD, LG_ACTIVO, " & _
        "NU_AGNO_1A, NU_AGNO_1D, NU_AGNO_2A, NU_AGNO_2D, " & _
         "NU_AGNO_3A, NU_AGNO_3D, NU_AGNO_4D, NU_AGNO_5D) " & _
         "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

        insertQuery.Connection = Me.conn

        ' CD_EPIGRAFE sends at most 10 characters and CD_MODELO at most 6. The other parameters
        ' are fixed-size numbers.
        insertQuery.Parameters.Add(New OleDbParameter("CD_EPIGRAFE", OleDbType.VarWChar, 10, "CD_EPIGRAFE"))
        insertQuery.Parameters.Add(New OleDbParameter("CD_MODELO", OleDbType.VarWChar, 6, "CD_MODELO"))
        insertQuery.Parameters.Add(New OleDbParameter("CD_PLANTILLA", OleDbType.SmallInt, 0, "CD_PLANTILLA"))
        insertQuery.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        insertQuery.Parameters.Add(New OleDbParameter("LG_ACTIVO", OleDbType.SmallInt, 0, "LG_ACTIVO"))

        ' The A columns are sent as Double and the D columns as Integer. Each value is read from
        ' the row column of the same name.
        insertQuery.Parameters.Add(New OleDbParameter("NU_AGNO_1A", OleDbType.Double, 0, "NU_AGNO_1A"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_AGNO_1D", OleDbType.Integer, 0, "NU_AGNO_1D"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_AGNO_2A", OleDbType.Double, 0, "NU_AGNO_2A"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_AGNO_2D", OleDbType.Integer, 0, "NU_AGNO_2D"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_AGNO_3A", OleDbType.Double, 0, "NU_AGNO_3A"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_AGNO_3D", OleDbType.Integer, 0, "NU_AGNO_3D"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_AGNO_4D", OleDbType.Integer, 0, "NU_AGNO_4D"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_AGNO_5D", OleDbType.Integer, 0, "NU_AGNO_5D"))

        da.InsertCommand = insertQuery
        da.SelectCommand = selectQuery
        Return da
    End Function

#End Region

#Region "Información Comercial"

    ''' <summary>
    ''' Returns a new dsInfoComercial filled with every row of PATCD_INFO_COMERCIAL. It takes no
    ''' version, so the adapter's select is never changed.
    ''' </summary>
    Public Function ObtenerInfoComercial() As BOL.dsInfoComercial

        Dim ds As New BOL.dsInfoComercial
        Dim da As New OleDbDataAdapter
        da = Me.GetAdapterInfoComercial
        ds.Tables.Add()
        da.Fill(ds.Tables(0))

        Return ds
    End Function

    ''' <summary>
    ''' Inserts the rows of ds.Tables(0) into PATCD_INFO_COMERCIAL. A failure is shown in a message
    ''' box and reported only through the False return value.
    ''' </summary>
    Public Function GuardarInfoComercial(ByVal ds As BOL.dsInfoComercial) As Boolean
        Dim flag As Boolean = False

        Dim da As New OleDbDataAdapter
        da = Me.GetAdapterInfoComercial

        Try
            da.Update(ds, ds.Tables(0).TableName)
            flag = True
        Catch ex As Exception
            'Envio del mensaje de error simple del DBProcess
            MessageBox.Show(ex.Message)
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Builds the adapter for PATCD_INFO_COMERCIAL, with 12 columns in the same order in the
    ''' select, the insert list and the parameters.
    ''' </summary>
    Private Function GetAdapterInfoComercial() As OleDbDataAdapter
        Dim da As New OleDbDataAdapter()
        Dim selectQuery As New OleDbCommand()
        Dim insertQuery As New OleDbCommand()

        selectQuery.CommandText = "SELECT " & _
                                    "ID_SOLICITUD, " & _
                                    "LB_DESC_ESTRUCTURA, " & _
                                    "LB_DESC_PRODUCTOS, " & _
                                    "LB_DESTINO_PRODUCTO, " & _
                                    "LB_ENTREGADO_INTERV, " & _
                                    "LB_FORMA_PRESENTA, " & _
                                    "LB_NIVEL_PROTECCION, " & _
                                    "LB_PLAN_COMERCIAL, " & _
                                    "LG_ECOLOGICO, " & _
                                    "NU_OTRAS_REGIONES, " & _
                                    "NU_OTROS_PAISES, " & _
                                    "NU_ZONA_PROPIA " & _
                                    "FROM PATCD_INFO_COMERCIAL"
        selectQuery.Connection = Me.conn

        ' The 12 ? marks map in order to the 12 Parameters.Add calls below. Adding a column means
        ' inserting a placeholder and a parameter at the matching position.
        insertQuery.CommandText = "INSERT INTO PATCD_INFO_COMERCIAL" & _
        "(ID_SOLICITUD, LB_DESC_ESTRUCTURA, LB_DESC_PRODUCTOS, LB_DESTINO_PRODUCTO, LB_ENTREGADO_INTERV, " & _
        "LB_FORMA_PRESENTA, LB_NIVEL_PROTECCION, LB_PLAN_COMERCIAL, LG_ECOLOGICO, NU_OTRAS_REGIONES, NU_OTROS_PAISES, " & _
        "NU_ZONA_PROPIA) " & _
         "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        insertQuery.Connection = Me.conn

        insertQuery.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        insertQuery.Parameters.Add(New OleDbParameter("LB_DESC_ESTRUCTURA", OleDbType.VarWChar, 0, "LB_DESC_ESTRUCTURA"))
        insertQuery.Parameters.Add(New OleDbParameter("LB_DESC_PRODUCTOS", OleDbType.VarWChar, 0, "LB_DESC_PRODUCTOS"))
        insertQuery.Parameters.Add(New OleDbParameter("LB_DESTINO_PRODUCTO", OleDbType.VarWChar, 0, "LB_DESTINO_PRODUCTO"))
        insertQuery.Parameters.Add(New OleDbParameter("LB_ENTREGADO_INTERV", OleDbType.VarWChar, 0, "LB_ENTREGADO_INTERV"))

        insertQuery.Parameters.Add(New OleDbParameter("LB_FORMA_PRESENTA", OleDbType.VarWChar, 0, "LB_FORMA_PRESENTA"))
        insertQuery.Parameters.Add(New OleDbParameter("LB_NIVEL_PROTECCION", OleDbType.VarWChar, 0, "LB_NIVEL_PROTECCION"))
        insertQuery.Parameters.Add(New OleDbParameter("LB_PLAN_COMERCIAL", OleDbType.VarWChar, 0, "LB_PLAN_COMERCIAL"))
        ' LG_ECOLOGICO is sent as SmallInt, and the three NU_ amounts as Double. Every LB_ text
        ' parameter has size 0, so its length comes from the value.
        insertQuery.Parameters.Add(New OleDbParameter("LG_ECOLOGICO", OleDbType.SmallInt, 0, "LG_ECOLOGICO"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_OTRAS_REGIONES", OleDbType.Double, 0, "NU_OTRAS_REGIONES"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_OTROS_PAISES", OleDbType.Double, 0, "NU_OTROS_PAISES"))
        insertQuery.Parameters.Add(New OleDbParameter("NU_ZONA_PROPIA", OleDbType.Double, 0, "NU_ZONA_PROPIA"))

        da.InsertCommand = insertQuery
        da.SelectCommand = selectQuery
        Return da
    End Function

#End Region

#Region "Modelo IC"

    ''' <summary>
    ''' Returns a new dsModeloIC filled through GetAdapterModeloIC. It appends an empty table first
    ''' and fills Tables(0), in the same way as the other Obtener methods.
    ''' </summary>
    Public Function ObtenerModeloIC() As BOL.dsModeloIC

        Dim ds As New BOL.dsModeloIC
        Dim da As New OleDbDataAdapter
        da = Me.GetAdapterModeloIC
        ds.Tables.Add()
        da.Fill(ds.Tables(0))

        Return ds
    End Function

    ''' <summary>
    ''' Sends ds.Tables(0) to Update on the adapter from GetAdapterModeloIC. It returns True on
    ''' success, and otherwise shows the exception message and returns False.
    ''' </summary>
    Public Function GuardarModeloIC(ByVal ds As BOL.dsModeloIC) As Boolean
        Dim flag As Boolean = False

        Dim da As New OleDbDataAdapter
        da = Me.GetAdapterModeloIC

        Try
            da.Update(ds, ds.Tables(0).TableName)
            flag = True
        Catch ex As Exception
            'Envio del mensaje de error simple del DBProcess
            MessageBox.Show(ex.Message)
        End Try
        Return flag
    End Function

#End Region

End Class
