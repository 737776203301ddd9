' Copies application rows of the PATCD_SOLICITUDES table between OLE DB databases whose column
' layouts differ by version. Each instance keeps one connection and a version string, and
' GetAdapterSolicitudes reads both on every call. It builds an adapter whose SELECT matches that
' version's columns and whose INSERT always writes the full current layout. ObtenerSolicitudes
' fills a dsSolicitudes through the SELECT, and GuardarSolicitudes sends the dataset's added rows
' through the INSERT. A dataset read by an instance built on the source database can therefore be
' saved by a second instance built on the target.
Imports System.Data.OleDb
Imports BOL
Partial Public Class Migracion

    ''' <summary>
    ''' Taken from Conexion in the constructor and handed to both commands of every adapter built
    ''' here. Fill and Update open it themselves when it is closed and close it again afterwards.
    ''' </summary>
    Private conn As OleDbConnection

    ''' <summary>
    ''' Version of the database this object reads, one digit a character, for example "86" for 8.6
    ''' or "52"; "-1" is the oldest layout. The current database, which is only written to, takes "".
    ''' </summary>
    Public Version As String

    ''' <summary>
    ''' Keeps the connection that Conexion builds for the given path and stores the version as
    ''' given. Nothing is checked here, so a malformed version only matters when
    ''' GetAdapterSolicitudes picks a layout.
    ''' </summary>
    Public Sub New(ByVal rutaBaseDatos As String, ByVal versionBaseDatos As String)
        Dim oConn As New Conexion(rutaBaseDatos)
        conn = oConn.conn
        Version = versionBaseDatos
    End Sub

    ''' <summary>
    ''' The first character of the version as a number ("8" in "86"), -1 for "-1"; 0 when empty.
    ''' </summary>
    Private Function ObtenerPrimerDigitoVersion(ByVal versionBaseDatos As String) As Integer
        ' "-1" is matched whole before Val runs, because Left("-1", 1) is "-" and Val("-") would
        ' give 0.
        If versionBaseDatos = "-1" Then Return -1
        ' Val reads the leading number of the one-character string and gives 0 when that character
        ' is not a digit. So "" and "x5" both give 0 and fall to the oldest-layout branch of
        ' GetAdapterSolicitudes. Only the first character is read, so "86" gives 8.
        Return CInt(Val(Left(versionBaseDatos, 1)))
    End Function

    ''' <summary>
    ''' The second character of the version as a number ("6" in "86"); -1 when there is none.
    ''' </summary>
    Private Function ObtenerSegundoDigitoVersion(ByVal versionBaseDatos As String) As Integer
        ' The guard keeps Substring(1, 1) from throwing on "" or on a single character such as
        ' "9". "-1" passes the guard and gives 1, but no branch looks at it because its first
        ' digit is -1.
        If Len(versionBaseDatos) < 2 Then Return -1
        Return CInt(Val(versionBaseDatos.Substring(1, 1)))
    End Function

    ''' <summary>
    ''' Reads the applications, or the one given, with the column layout of Version.
    ''' </summary>
    Public Function ObtenerSolicitudes(Optional ByVal id_solicitud As Integer = 0) As dsSolicitudes
        ' A fresh dataset, so its first table is empty before Fill and holds only the rows read
        ' here.
        Dim ds As New dsSolicitudes
        ' An id of 0 reads every row of the source table, and a positive id reads only the rows
        ' with that ID_SOLICITUD. Columns the chosen SELECT does not return get no value from
        ' Fill.
        GetAdapterSolicitudes(id_solicitud).Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Inserts the added rows of the first table. Any error is shown and returned as False.
    ''' </summary>
    Public Function GuardarSolicitudes(ByVal ds As dsSolicitudes) As Boolean
        ' Stays False unless Update returns without throwing.
        Dim ok As Boolean = False
        Try
            ' Only InsertCommand is set on the adapter, so rows in the Added state are inserted,
            ' while a Modified or Deleted row has no command and makes Update throw into the
            ' Catch. Update accepts each row it writes, so after a failure the rows already sent
            ' are in the database and no longer Added; a second call sends only the rest. The rows
            ' go to this instance's connection, so call it on the instance built for the target
            ' database.
            GetAdapterSolicitudes().Update(ds, ds.Tables(0).TableName)
            ok = True
        Catch ex As Exception
            ' The error is only shown to the user; the caller gets False with no detail.
            Windows.Forms.MessageBox.Show(ex.Message)
        End Try
        Return ok
    End Function

    '--------------------------------------------------------------------
    '   Obtiene el controlador de datos para las solicitudes
    '--------------------------------------------------------------------
    Private Function GetAdapterSolicitudes(Optional ByVal id_solicitud As Integer = 0) As OleDbDataAdapter
        ' Built anew on every call and never cached, so each read or save rebuilds the full
        ' parameter list below.
        Dim adp As New OleDbDataAdapter
        ' Because of As New, cmd and cmdin each get their own OleDbCommand: cmd becomes the SELECT
        ' and cmdin the INSERT.
        Dim cmd, cmdin As New OleDbCommand
        Dim sqlcmd As String

        ' Worked values: "86" gives 8 and 6, "8" gives 8 and -1, "44" gives 4 and 4, "" gives 0
        ' and -1, and "-1" gives -1 and 1.
        Dim Version1 As Integer = ObtenerPrimerDigitoVersion(Version)
        Dim Version2 As Integer = ObtenerSegundoDigitoVersion(Version)
        ' The full list is read when the first digit is above 8, or when it is 8 and the second
        ' is 6 or more. Any other 8.x version takes the branch below.
        If Version1 >= 8 Then
            ' "9" gives 9 and -1 and still takes the full list through Version1 > 8, while "85" or
            ' "8" fails both tests and uses the constants below.
            If Version1 > 8 Or Version2 >= 6 Then
                ' Names every column the INSERT writes, so a source at this version has each field
                ' copied as stored.
                cmd.CommandText = _
                "SELECT CD_BANCO, CD_CUENTA_CORRIENTE, CD_DECRETO, CD_DIGITO_CONTROL, CD_MUNICIPIO, CD_MUNICIPIO_BANCO, CD_MUNICIPIO_INV, CD_MUNICIPIO_REP, " & _
                    "CD_PROVINCIA, CD_PROVINCIA_BANCO, CD_PROVINCIA_INV, CD_PROVINCIA_REP, CD_SECTOR, CD_SUCURSAL, CD_TIPO_SOLICITUD, Descripcion, fAlta, " & _
                    "FH_CONSTITUCION, FH_INSCRIPCION, FH_PRESENTACION_DOC, ID_SOLICITUD, LG_ECOLOGICA, nRIA, NU_IMPORTE_SOLICITADO, NU_PORCENTAJE_SOLICITADO, " & _
                    "NU_POSTAL_BANCO, NU_POSTAL_NOTIFICACION, NU_POSTAL_SOLICITANTE, SectorREP, TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP, " & _
                    "TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, TX_DOMICILIO_BANCO, TX_DOMICILIO_NOTIFICACION, TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, " & _
                    "TX_EMAIL_SOLICITANTE, TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, TX_LETRAS_DOC, TX_LOCALIDAD, TX_LOCALIDAD_INV, TX_LOCALIDAD_REP, " & _
                    "TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, TX_OBJETO_SOCIAL, TX_PROCEDIMIENTO_DOC, TX_TELEFONO_NOTIFICACION, TX_TELEFONO_SOLICITANTE, " & _
                    "TX_TITULO_INVERSION, " & _
                    " TX_TVIA,TX_NVIAC , TX_NUMER, TX_BLOQ , TX_ESCA, TX_PLAN, TX_PUER,TX_MOVIL,TX_TVIA_NOT  , TX_NVIAC_NOT, TX_NUMER_NOT, TX_BLOQ_NOT," & _
                    "TX_ESCA_NOT, TX_PLAN_NOT  , TX_PUER_NOT, TX_MOVIL_NOT  ,LG_NOTIFICA_ELEC,TX_NOMBRE_ELEC, TX_CIFNIF_ELEC," & _
                    "TX_EMAIL_ELEC, TX_MOVIL_ELEC,  NU_VOLUMEN_ANUAL, NU_BALANCE, NU_EMPLEADOS, NU_SOCIOS, NU_TOTAL_INVERSION, TX_MATERIAS, TX_PRODUCTOS,  " & _
                    " CD_PAIS_IBAN, CD_DC_IBAN, TX_CNUMER, TX_KMT, TX_CNUMER_NOT, TX_KMT_NOT  " & _
                    "FROM PATCD_SOLICITUDES"
            Else
                ' Keeps the column names of the full list, but selects the
                ' electronic-notification, company-size, IBAN, TX_CNUMER and TX_KMT columns as
                ' constants. Numeric ones get 0, and text ones get an empty string, because each
                ' doubled quote pair in the VB literal reaches the SQL as "". The aliases keep the
                ' names the dataset columns and INSERT parameters map by. Rows from an older 8.x
                ' source therefore reach the target with zeros and empty text in those columns.
                cmd.CommandText = _
                "SELECT CD_BANCO, CD_CUENTA_CORRIENTE, CD_DECRETO, CD_DIGITO_CONTROL, CD_MUNICIPIO, CD_MUNICIPIO_BANCO, CD_MUNICIPIO_INV, CD_MUNICIPIO_REP, " & _
                    "CD_PROVINCIA, CD_PROVINCIA_BANCO, CD_PROVINCIA_INV, CD_PROVINCIA_REP, CD_SECTOR, CD_SUCURSAL, CD_TIPO_SOLICITUD, Descripcion, fAlta, " & _
                    "FH_CONSTITUCION, FH_INSCRIPCION, FH_PRESENTACION_DOC, ID_SOLICITUD, LG_ECOLOGICA, nRIA, NU_IMPORTE_SOLICITADO, NU_PORCENTAJE_SOLICITADO, " & _
                    "NU_POSTAL_BANCO, NU_POSTAL_NOTIFICACION, NU_POSTAL_SOLICITANTE, SectorREP, TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP, " & _
                    "TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, TX_DOMICILIO_BANCO, TX_DOMICILIO_NOTIFICACION, TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, " & _
                    "TX_EMAIL_SOLICITANTE, TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, TX_LETRAS_DOC, TX_LOCALIDAD, TX_LOCALIDAD_INV, TX_LOCALIDAD_REP, " & _
                    "TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, TX_OBJETO_SOCIAL, TX_PROCEDIMIENTO_DOC, TX_TELEFONO_NOTIFICACION, TX_TELEFONO_SOLICITANTE, " & _
                    "TX_TITULO_INVERSION, " & _
                    " TX_TVIA,TX_NVIAC , TX_NUMER, TX_BLOQ , TX_ESCA, TX_PLAN, TX_PUER,TX_MOVIL,TX_TVIA_NOT  , TX_NVIAC_NOT, TX_NUMER_NOT, TX_BLOQ_NOT," & _
                    "TX_ESCA_NOT, TX_PLAN_NOT  , TX_PUER_NOT, TX_MOVIL_NOT  ,0 as LG_NOTIFICA_ELEC, """"  as TX_NOMBRE_ELEC, """"  as TX_CIFNIF_ELEC," & _
                    " """"  as TX_EMAIL_ELEC, """"  as TX_MOVIL_ELEC,  0 as NU_VOLUMEN_ANUAL, 0 as NU_BALANCE, 0 as NU_EMPLEADOS, 0 as NU_SOCIOS, 0 as NU_TOTAL_INVERSION, """"  as TX_MATERIAS, """"  as TX_PRODUCTOS,   " & _
                    """""  as CD_PAIS_IBAN,""""  as  CD_DC_IBAN,""""  as  TX_CNUMER, """"  as TX_KMT, """"  as TX_CNUMER_NOT, """"  as TX_KMT_NOT  " & _
                    "FROM PATCD_SOLICITUDES"
            End If
        Else
            ' Any 7.x version, for example "75" giving 7, lands here whatever its second digit is.
            If Version1 >= 7 Then
                ' Replaces the three locality columns with empty text. No column after
                ' TX_TITULO_INVERSION in the INSERT list is selected, so Fill sets none of them,
                ' unlike the 8.x branch, which supplies 0 or empty text.
                cmd.CommandText = _
                "SELECT CD_BANCO, CD_CUENTA_CORRIENTE, CD_DECRETO, CD_DIGITO_CONTROL, CD_MUNICIPIO, CD_MUNICIPIO_BANCO, CD_MUNICIPIO_INV, CD_MUNICIPIO_REP, " & _
                "CD_PROVINCIA, CD_PROVINCIA_BANCO, CD_PROVINCIA_INV, CD_PROVINCIA_REP, CD_SECTOR, CD_SUCURSAL, CD_TIPO_SOLICITUD, Descripcion, fAlta, " & _
                "FH_CONSTITUCION, FH_INSCRIPCION, FH_PRESENTACION_DOC, ID_SOLICITUD, LG_ECOLOGICA, nRIA, NU_IMPORTE_SOLICITADO, NU_PORCENTAJE_SOLICITADO, " & _
                "NU_POSTAL_BANCO, NU_POSTAL_NOTIFICACION, NU_POSTAL_SOLICITANTE, SectorREP, TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP, " & _
                "TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, TX_DOMICILIO_BANCO, TX_DOMICILIO_NOTIFICACION, TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, " & _
                "TX_EMAIL_SOLICITANTE, TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, TX_LETRAS_DOC, " & _
                """"" AS TX_LOCALIDAD, """" AS TX_LOCALIDAD_INV, """" AS TX_LOCALIDAD_REP, " & _
                "TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, TX_OBJETO_SOCIAL, TX_PROCEDIMIENTO_DOC, TX_TELEFONO_NOTIFICACION, TX_TELEFONO_SOLICITANTE, " & _
                "TX_TITULO_INVERSION " & _
                "FROM PATCD_SOLICITUDES"
            ElseIf Version1 >= 5 Or (Version1 = 4 And Version2 = 4) Then
                ' For "52", "66" or "44". Compared with 7.x, this branch leaves out
                ' CD_MUNICIPIO_BANCO, CD_PROVINCIA_BANCO, NU_POSTAL_BANCO and FH_PRESENTACION_DOC.
                ' It also empties the bank address, TX_LETRAS_DOC, TX_PROCEDIMIENTO_DOC and the
                ' localities. "41" or "43" falls to the next branch, which also leaves out
                ' FH_CONSTITUCION and FH_INSCRIPCION and empties TX_OBJETO_SOCIAL.
                cmd.CommandText = _
                "SELECT CD_BANCO, CD_CUENTA_CORRIENTE, CD_DECRETO, CD_DIGITO_CONTROL, CD_MUNICIPIO, CD_MUNICIPIO_INV, CD_MUNICIPIO_REP, " & _
                "CD_PROVINCIA, CD_PROVINCIA_INV, CD_PROVINCIA_REP, CD_SECTOR, CD_SUCURSAL, CD_TIPO_SOLICITUD, Descripcion, fAlta, " & _
                "FH_CONSTITUCION, FH_INSCRIPCION, ID_SOLICITUD, LG_ECOLOGICA, nRIA, NU_IMPORTE_SOLICITADO, NU_PORCENTAJE_SOLICITADO, " & _
                "NU_POSTAL_NOTIFICACION, NU_POSTAL_SOLICITANTE, SectorREP, TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP, " & _
                "TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, " & _
                """"" AS TX_DOMICILIO_BANCO, TX_DOMICILIO_NOTIFICACION, TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, " & _
                "TX_EMAIL_SOLICITANTE, TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, " & _
                """"" AS TX_LETRAS_DOC, """" AS TX_LOCALIDAD, """" AS TX_LOCALIDAD_INV, """" AS TX_LOCALIDAD_REP, " & _
                "TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, TX_OBJETO_SOCIAL, """" AS TX_PROCEDIMIENTO_DOC, TX_TELEFONO_NOTIFICACION, TX_TELEFONO_SOLICITANTE, " & _
                "TX_TITULO_INVERSION " & _
                "FROM PATCD_SOLICITUDES"
            Else
                'Versión 4.1
                cmd.CommandText = _
                "SELECT CD_BANCO, CD_CUENTA_CORRIENTE, CD_DECRETO, CD_DIGITO_CONTROL, CD_MUNICIPIO, CD_MUNICIPIO_INV, CD_MUNICIPIO_REP, " & _
                "CD_PROVINCIA, CD_PROVINCIA_INV, CD_PROVINCIA_REP, CD_SECTOR, CD_SUCURSAL, CD_TIPO_SOLICITUD, Descripcion, fAlta, " & _
                "ID_SOLICITUD, LG_ECOLOGICA, nRIA, NU_IMPORTE_SOLICITADO, NU_PORCENTAJE_SOLICITADO, " & _
                "NU_POSTAL_NOTIFICACION, NU_POSTAL_SOLICITANTE, SectorREP, TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP, " & _
                "TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, " & _
                """"" AS TX_DOMICILIO_BANCO, TX_DOMICILIO_NOTIFICACION, TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, " & _
                "TX_EMAIL_SOLICITANTE, TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, " & _
                """"" AS TX_LETRAS_DOC, """" AS TX_LOCALIDAD, """" AS TX_LOCALIDAD_INV, """" AS TX_LOCALIDAD_REP, " & _
                "TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, """" AS TX_OBJETO_SOCIAL, """" AS TX_PROCEDIMIENTO_DOC, TX_TELEFONO_NOTIFICACION, TX_TELEFONO_SOLICITANTE, " & _
                "TX_TITULO_INVERSION " & _
                "FROM PATCD_SOLICITUDES"
            End If
        End If
        'Filtra la solicitud que se está migrando
        If id_solicitud > 0 Then
            ' The id is an Integer turned into text, so only digits are appended. For 125 the
            ' query ends "FROM PATCD_SOLICITUDES WHERE ID_SOLICITUD = 125". Every branch ends its
            ' text at the FROM so that this clause can follow.
            cmd.CommandText += " WHERE ID_SOLICITUD = " & id_solicitud.ToString
        End If
        ' Both commands use the same connection, so one adapter always reads and writes the same
        ' database. Copying between databases takes two instances.
        cmd.Connection = conn

        ' Fixed to the full current layout whatever Version says: 86 columns and 86 placeholders,
        ' 8 rows of ten plus a final six.
        cmdin.CommandText = _
            "INSERT INTO PATCD_SOLICITUDES" & _
            "(CD_BANCO, CD_CUENTA_CORRIENTE, CD_DECRETO, CD_DIGITO_CONTROL, CD_MUNICIPIO, CD_MUNICIPIO_BANCO, CD_MUNICIPIO_INV, CD_MUNICIPIO_REP, " & _
            "CD_PROVINCIA, CD_PROVINCIA_BANCO, CD_PROVINCIA_INV, CD_PROVINCIA_REP, CD_SECTOR, CD_SUCURSAL, CD_TIPO_SOLICITUD, Descripcion, fAlta, " & _
            "FH_CONSTITUCION, FH_INSCRIPCION, FH_PRESENTACION_DOC, ID_SOLICITUD, LG_ECOLOGICA, nRIA, NU_IMPORTE_SOLICITADO, NU_PORCENTAJE_SOLICITADO, " & _
            "NU_POSTAL_BANCO, NU_POSTAL_NOTIFICACION, NU_POSTAL_SOLICITANTE, SectorREP, TX_APELLIDO1_REP, TX_APELLIDO2_REP, TX_CARGO_REP, " & _
            "TX_CIFNIF_REP, TX_CIFNIF_SOLICITANTE, TX_DOMICILIO_BANCO, TX_DOMICILIO_NOTIFICACION,TX_DOMICILIO_SOCIAL, TX_EMAIL_NOTIFICACION, " & _
            "TX_EMAIL_SOLICITANTE, TX_FAX_NOTIFICACION, TX_FAX_SOLICITANTE, TX_LETRAS_DOC, TX_LOCALIDAD, TX_LOCALIDAD_INV, TX_LOCALIDAD_REP, " & _
            "TX_NOMBRE_REP, TX_NOMBRE_SOLICITANTE, TX_OBJETO_SOCIAL, TX_PROCEDIMIENTO_DOC, TX_TELEFONO_NOTIFICACION, TX_TELEFONO_SOLICITANTE, " & _
            "TX_TITULO_INVERSION, " & _
            "TX_TVIA,TX_NVIAC , TX_NUMER, TX_BLOQ , TX_ESCA, TX_PLAN,  TX_PUER,TX_MOVIL,TX_TVIA_NOT, TX_NVIAC_NOT, TX_NUMER_NOT, TX_BLOQ_NOT,  " & _
            " TX_ESCA_NOT, TX_PLAN_NOT, TX_PUER_NOT, TX_MOVIL_NOT, LG_NOTIFICA_ELEC, TX_NOMBRE_ELEC, TX_CIFNIF_ELEC, " & _
            " TX_EMAIL_ELEC, TX_MOVIL_ELEC, NU_VOLUMEN_ANUAL, NU_BALANCE, NU_EMPLEADOS, NU_SOCIOS,NU_TOTAL_INVERSION, TX_MATERIAS, TX_PRODUCTOS, " & _
            " CD_PAIS_IBAN, CD_DC_IBAN, TX_CNUMER, TX_KMT, TX_CNUMER_NOT, TX_KMT_NOT) " & _
            " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
            "?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
            "?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
            "?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
            "?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
            "?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
            "?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
            "?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
            "?, ?, ?, ?, ?, ?)"

        ' Same connection as the SELECT, so the INSERT writes to the database this instance was
        ' built on.
        cmdin.Connection = conn
        '------------------------------------------------------------------------
        'Este comando utiliza el valor de las columnas recuperadas de Source
        'con la instrucción SELECT, utilizando los valores "actualizados" de
        'las columnas generadas al insertar la nueva fila 
        '------------------------------------------------------------------------
        cmdin.Parameters.Add(New OleDbParameter("CD_BANCO", OleDbType.VarWChar, 4, "CD_BANCO"))
        ' OLE DB binds ? placeholders by position, not by name. These Add calls, from the one
        ' above to the last, must keep exactly the number and order of the INSERT column list, or
        ' every later value lands in the wrong column. The last argument names the DataTable
        ' column each value is read from for the row being inserted.
        cmdin.Parameters.Add(New OleDbParameter("CD_CUENTA_CORRIENTE", OleDbType.VarWChar, 10, "CD_CUENTA_CORRIENTE"))
        ' For fixed-size types such as Integer, SmallInt, Double and DBDate the size is given as
        ' 0. Only the VarWChar sizes carry a length.
        cmdin.Parameters.Add(New OleDbParameter("CD_DECRETO", OleDbType.Integer, 0, "CD_DECRETO"))
        cmdin.Parameters.Add(New OleDbParameter("CD_DIGITO_CONTROL", OleDbType.VarWChar, 2, "CD_DIGITO_CONTROL"))
        cmdin.Parameters.Add(New OleDbParameter("CD_MUNICIPIO", OleDbType.SmallInt, 0, "CD_MUNICIPIO"))
        cmdin.Parameters.Add(New OleDbParameter("CD_MUNICIPIO_BANCO", OleDbType.Integer, 0, "CD_MUNICIPIO_BANCO"))
        cmdin.Parameters.Add(New OleDbParameter("CD_MUNICIPIO_INV", OleDbType.SmallInt, 0, "CD_MUNICIPIO_INV"))
        cmdin.Parameters.Add(New OleDbParameter("CD_MUNICIPIO_REP", OleDbType.SmallInt, 0, "CD_MUNICIPIO_REP"))
        cmdin.Parameters.Add(New OleDbParameter("CD_PROVINCIA", OleDbType.SmallInt, 0, "CD_PROVINCIA"))
        cmdin.Parameters.Add(New OleDbParameter("CD_PROVINCIA_BANCO", OleDbType.SmallInt, 0, "CD_PROVINCIA_BANCO"))
        cmdin.Parameters.Add(New OleDbParameter("CD_PROVINCIA_INV", OleDbType.SmallInt, 0, "CD_PROVINCIA_INV"))
        cmdin.Parameters.Add(New OleDbParameter("CD_PROVINCIA_REP", OleDbType.SmallInt, 0, "CD_PROVINCIA_REP"))
        cmdin.Parameters.Add(New OleDbParameter("CD_SECTOR", OleDbType.SmallInt, 0, "CD_SECTOR"))
        cmdin.Parameters.Add(New OleDbParameter("CD_SUCURSAL", OleDbType.VarWChar, 4, "CD_SUCURSAL"))
        cmdin.Parameters.Add(New OleDbParameter("CD_TIPO_SOLICITUD", OleDbType.Integer, 0, "CD_TIPO_SOLICITUD"))
        cmdin.Parameters.Add(New OleDbParameter("Descripcion", OleDbType.VarWChar, 150, "Descripcion"))
        cmdin.Parameters.Add(New OleDbParameter("fAlta", OleDbType.DBDate, 0, "fAlta"))
        cmdin.Parameters.Add(New OleDbParameter("FH_CONSTITUCION", OleDbType.DBDate, 0, "FH_CONSTITUCION"))
        cmdin.Parameters.Add(New OleDbParameter("FH_INSCRIPCION", OleDbType.DBDate, 0, "FH_INSCRIPCION"))
        cmdin.Parameters.Add(New OleDbParameter("FH_PRESENTACION_DOC", OleDbType.DBDate, 0, "FH_PRESENTACION_DOC"))
        ' The source's id is written as it is, so the target keeps the source's ID_SOLICITUD
        ' values rather than numbering rows afresh. Copying an id the target already holds makes
        ' the INSERT fail, and GuardarSolicitudes returns False.
        cmdin.Parameters.Add(New OleDbParameter("ID_SOLICITUD", OleDbType.Integer, 0, "ID_SOLICITUD"))
        cmdin.Parameters.Add(New OleDbParameter("LG_ECOLOGICA", OleDbType.SmallInt, 0, "LG_ECOLOGICA"))
        cmdin.Parameters.Add(New OleDbParameter("nRIA", OleDbType.VarWChar, 8, "nRIA"))
        cmdin.Parameters.Add(New OleDbParameter("NU_IMPORTE_SOLICITADO", OleDbType.Double, 0, "NU_IMPORTE_SOLICITADO"))
        cmdin.Parameters.Add(New OleDbParameter("NU_PORCENTAJE_SOLICITADO", OleDbType.Double, 0, "NU_PORCENTAJE_SOLICITADO"))
        cmdin.Parameters.Add(New OleDbParameter("NU_POSTAL_BANCO", OleDbType.Integer, 0, "NU_POSTAL_BANCO"))
        cmdin.Parameters.Add(New OleDbParameter("NU_POSTAL_NOTIFICACION", OleDbType.Integer, 0, "NU_POSTAL_NOTIFICACION"))
        cmdin.Parameters.Add(New OleDbParameter("NU_POSTAL_SOLICITANTE", OleDbType.Integer, 0, "NU_POSTAL_SOLICITANTE"))
        cmdin.Parameters.Add(New OleDbParameter("SectorREP", OleDbType.SmallInt, 0, "SectorREP"))
        cmdin.Parameters.Add(New OleDbParameter("TX_APELLIDO1_REP", OleDbType.VarWChar, 100, "TX_APELLIDO1_REP"))
        cmdin.Parameters.Add(New OleDbParameter("TX_APELLIDO2_REP", OleDbType.VarWChar, 100, "TX_APELLIDO2_REP"))
        cmdin.Parameters.Add(New OleDbParameter("TX_CARGO_REP", OleDbType.VarWChar, 100, "TX_CARGO_REP"))
        cmdin.Parameters.Add(New OleDbParameter("TX_CIFNIF_REP", OleDbType.VarWChar, 10, "TX_CIFNIF_REP"))
        cmdin.Parameters.Add(New OleDbParameter("TX_CIFNIF_SOLICITANTE", OleDbType.VarWChar, 10, "TX_CIFNIF_SOLICITANTE"))
        cmdin.Parameters.Add(New OleDbParameter("TX_DOMICILIO_BANCO", OleDbType.VarWChar, 100, "TX_DOMICILIO_BANCO"))
        cmdin.Parameters.Add(New OleDbParameter("TX_DOMICILIO_NOTIFICACION", OleDbType.VarWChar, 100, "TX_DOMICILIO_NOTIFICACION"))
        cmdin.Parameters.Add(New OleDbParameter("TX_DOMICILIO_SOCIAL", OleDbType.VarWChar, 150, "TX_DOMICILIO_SOCIAL"))
        cmdin.Parameters.Add(New OleDbParameter("TX_EMAIL_NOTIFICACION", OleDbType.VarWChar, 100, "TX_EMAIL_NOTIFICACION"))
        cmdin.Parameters.Add(New OleDbParameter("TX_EMAIL_SOLICITANTE", OleDbType.VarWChar, 100, "TX_EMAIL_SOLICITANTE"))
        cmdin.Parameters.Add(New OleDbParameter("TX_FAX_NOTIFICACION", OleDbType.VarWChar, 12, "TX_FAX_NOTIFICACION"))
        cmdin.Parameters.Add(New OleDbParameter("TX_FAX_SOLICITANTE", OleDbType.VarWChar, 12, "TX_FAX_SOLICITANTE"))
        cmdin.Parameters.Add(New OleDbParameter("TX_LETRAS_DOC", OleDbType.VarWChar, 40, "TX_LETRAS_DOC"))
        cmdin.Parameters.Add(New OleDbParameter("TX_LOCALIDAD", OleDbType.VarWChar, 150, "TX_LOCALIDAD"))
        cmdin.Parameters.Add(New OleDbParameter("TX_LOCALIDAD_INV", OleDbType.VarWChar, 150, "TX_LOCALIDAD_INV"))
        cmdin.Parameters.Add(New OleDbParameter("TX_LOCALIDAD_REP", OleDbType.VarWChar, 150, "TX_LOCALIDAD_REP"))
        cmdin.Parameters.Add(New OleDbParameter("TX_NOMBRE_REP", OleDbType.VarWChar, 100, "TX_NOMBRE_REP"))
        cmdin.Parameters.Add(New OleDbParameter("TX_NOMBRE_SOLICITANTE", OleDbType.VarWChar, 150, "TX_NOMBRE_SOLICITANTE"))
        cmdin.Parameters.Add(New OleDbParameter("TX_OBJETO_SOCIAL", OleDbType.VarWChar, 50, "TX_OBJETO_SOCIAL"))
        cmdin.Parameters.Add(New OleDbParameter("TX_PROCEDIMIENTO_DOC", OleDbType.VarWChar, 200, "TX_PROCEDIMIENTO_DOC"))
        cmdin.Parameters.Add(New OleDbParameter("TX_TELEFONO_NOTIFICACION", OleDbType.VarWChar, 12, "TX_TELEFONO_NOTIFICACION"))
        cmdin.Parameters.Add(New OleDbParameter("TX_TELEFONO_SOLICITANTE", OleDbType.VarWChar, 12, "TX_TELEFONO_SOLICITANTE"))
        cmdin.Parameters.Add(New OleDbParameter("TX_TITULO_INVERSION", OleDbType.VarWChar, 150, "TX_TITULO_INVERSION"))
        ' From here to the end, these columns appear only in the two 8.x SELECTs. For sources
        ' below 8, Fill sets none of them before they are sent.
        cmdin.Parameters.Add(New OleDbParameter("TX_TVIA", OleDbType.VarWChar, 2, "TX_TVIA"))
        cmdin.Parameters.Add(New OleDbParameter("TX_NVIAC", OleDbType.VarWChar, 200, "TX_NVIAC"))
        cmdin.Parameters.Add(New OleDbParameter("TX_NUMER", OleDbType.VarWChar, 3, "TX_NUMER"))
        cmdin.Parameters.Add(New OleDbParameter("TX_BLOQ", OleDbType.VarWChar, 3, "TX_BLOQ"))
        cmdin.Parameters.Add(New OleDbParameter("TX_ESCA", OleDbType.VarWChar, 3, "TX_ESCA"))
        cmdin.Parameters.Add(New OleDbParameter("TX_PLAN", OleDbType.VarWChar, 3, "TX_PLAN"))
        cmdin.Parameters.Add(New OleDbParameter("TX_PUER", OleDbType.VarWChar, 3, "TX_PUER"))
        cmdin.Parameters.Add(New OleDbParameter("TX_MOVIL", OleDbType.VarWChar, 50, "TX_MOVIL"))
        cmdin.Parameters.Add(New OleDbParameter("TX_TVIA_NOT", OleDbType.VarWChar, 2, "TX_TVIA_NOT"))
        cmdin.Parameters.Add(New OleDbParameter("TX_NVIAC_NOT", OleDbType.VarWChar, 200, "TX_NVIAC_NOT"))
        cmdin.Parameters.Add(New OleDbParameter("TX_NUMER_NOT", OleDbType.VarWChar, 3, "TX_NUMER_NOT"))
        cmdin.Parameters.Add(New OleDbParameter("TX_BLOQ_NOT", OleDbType.VarWChar, 3, "TX_BLOQ_NOT"))
        cmdin.Parameters.Add(New OleDbParameter("TX_ESCA_NOT", OleDbType.VarWChar, 3, "TX_ESCA_NOT"))
        cmdin.Parameters.Add(New OleDbParameter("TX_PLAN_NOT", OleDbType.VarWChar, 3, "TX_PLAN_NOT"))
        cmdin.Parameters.Add(New OleDbParameter("TX_PUER_NOT", OleDbType.VarWChar, 3, "TX_PUER_NOT"))
        cmdin.Parameters.Add(New OleDbParameter("TX_MOVIL_NOT", OleDbType.VarWChar, 50, "TX_MOVIL_NOT"))
        ' From here on, a source at 8.0 to 8.5 supplies only the constant 0 or empty text, and a
        ' real value comes only from 8.6 or higher.
        cmdin.Parameters.Add(New OleDbParameter("LG_NOTIFICA_ELEC", OleDbType.SmallInt, 0, "LG_NOTIFICA_ELEC"))
        ' A size of 0 on a variable-length type leaves the size to be taken from each value. The
        ' nonzero sizes on the other VarWChar parameters cap how much text is sent, but no such
        ' cap applies here or on TX_EMAIL_ELEC, TX_MATERIAS and TX_PRODUCTOS.
        cmdin.Parameters.Add(New OleDbParameter("TX_NOMBRE_ELEC", OleDbType.VarWChar, 0, "TX_NOMBRE_ELEC"))
        cmdin.Parameters.Add(New OleDbParameter("TX_CIFNIF_ELEC", OleDbType.VarWChar, 12, "TX_CIFNIF_ELEC"))
        cmdin.Parameters.Add(New OleDbParameter("TX_EMAIL_ELEC", OleDbType.VarWChar, 0, "TX_EMAIL_ELEC"))
        cmdin.Parameters.Add(New OleDbParameter("TX_MOVIL_ELEC", OleDbType.VarWChar, 12, "TX_MOVIL_ELEC"))
        cmdin.Parameters.Add(New OleDbParameter("NU_VOLUMEN_ANUAL", OleDbType.Double, 0, "NU_VOLUMEN_ANUAL"))
        cmdin.Parameters.Add(New OleDbParameter("NU_BALANCE", OleDbType.Double, 0, "NU_BALANCE"))
        cmdin.Parameters.Add(New OleDbParameter("NU_EMPLEADOS", OleDbType.Double, 0, "NU_EMPLEADOS"))
        cmdin.Parameters.Add(New OleDbParameter("NU_SOCIOS", OleDbType.Integer, 0, "NU_SOCIOS"))
        cmdin.Parameters.Add(New OleDbParameter("NU_TOTAL_INVERSION", OleDbType.Double, 0, "NU_TOTAL_INVERSION"))
        cmdin.Parameters.Add(New OleDbParameter("TX_MATERIAS", OleDbType.VarWChar, 0, "TX_MATERIAS"))
        cmdin.Parameters.Add(New OleDbParameter("TX_PRODUCTOS", OleDbType.VarWChar, 0, "TX_PRODUCTOS"))
        ' The IBAN country code is sent with a length of 2 and its check part with 12, while the
        ' account digits still travel in CD_CUENTA_CORRIENTE and CD_DIGITO_CONTROL above.
        cmdin.Parameters.Add(New OleDbParameter("CD_PAIS_IBAN", OleDbType.VarWChar, 2, "CD_PAIS_IBAN"))
        cmdin.Parameters.Add(New OleDbParameter("CD_DC_IBAN", OleDbType.VarWChar, 12, "CD_DC_IBAN"))
        cmdin.Parameters.Add(New OleDbParameter("TX_CNUMER", OleDbType.VarWChar, 1, "TX_CNUMER"))
        cmdin.Parameters.Add(New OleDbParameter("TX_KMT", OleDbType.VarWChar, 100, "TX_KMT"))
        cmdin.Parameters.Add(New OleDbParameter("TX_CNUMER_NOT", OleDbType.VarWChar, 1, "TX_CNUMER_NOT"))
        cmdin.Parameters.Add(New OleDbParameter("TX_KMT_NOT", OleDbType.VarWChar, 100, "TX_KMT_NOT"))
        ' UpdateCommand and DeleteCommand stay unset and no command builder is used, so this
        ' INSERT is the only way Update writes anything.
        adp.InsertCommand = cmdin
        '+------------------------------------
        '   Selecciona las filas nuevas
        '-------------------------------------
        adp.SelectCommand = cmd
        ' Assigning to the function name sets the return value. The adapter and its two commands
        ' belong to the caller, and they still refer to the instance's shared connection.
        GetAdapterSolicitudes = adp
    End Function

End Class
