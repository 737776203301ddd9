' Reads and writes the lookup tables DIPAD_CRAE, PATC_SECTORES, PATC_FORMAS_JURIDICAS and
' DIPA_BANCOS, plus declarations, through OleDb data adapters. Every adapter is bound to the conn
' connection shared by this partial class. Each table follows the same path. A private GetAdapter
' function builds an adapter with positional select, insert, update and delete commands. A public
' Obtener function fills a new single-table DataSet from that adapter, and for banks and
' declarations a Guardar function sends the DataSet's pending row changes back through a newly
' built adapter. The update and delete commands match rows on the values read earlier, so a write
' fails if the database row changed after it was read.
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class DatosMaestros

#Region "Tabla CRAE"

    ''' <summary>
    ''' Builds a new adapter on each call and returns a DataSet whose only table holds every
    ''' DIPAD_CRAE row, sorted by code. An empty database table still yields one table with zero
    ''' rows.
    ''' </summary>
    Public Function ObtenerCRAE() As DataSet
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter
        da = GetAdapterCRAE()
        ' Tables.Add() with no argument creates a table with a default name. Fill then creates its
        ' columns from the select's result.
        ds.Tables.Add()
        ' If conn is closed, Fill opens it and closes it again afterwards, so callers do not have
        ' to manage the connection here.
        da.Fill(ds.Tables(0))
        Return ds
    End Function

    Private Function GetAdapterCRAE() As OleDbDataAdapter
        Dim da As New OleDbDataAdapter
        Dim cmdSelect As New OleDbCommand
        Dim cmdInsert As New OleDbCommand
        Dim cmdUpdate As New OleDbCommand
        Dim cmdDelete As New OleDbCommand

        cmdSelect.CommandText = "SELECT CD_CRAE, TX_CRAE FROM DIPAD_CRAE ORDER BY CD_CRAE"
        cmdSelect.Connection = conn

        ' OleDb binds ? markers by position, not by name, so parameters must be added in the same
        ' order as the markers. The last constructor argument names the DataRow column whose
        ' Current value is sent.
        cmdInsert.CommandText = "INSERT INTO DIPAD_CRAE(CD_CRAE, TX_CRAE) VALUES (?, ?)"
        cmdInsert.Connection = conn
        cmdInsert.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_CRAE", System.Data.OleDb.OleDbType.VarWChar, 4, "CD_CRAE"))
        cmdInsert.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_CRAE", System.Data.OleDb.OleDbType.VarWChar, 100, "TX_CRAE"))

        ' SET writes the row's current values, including the key, so a code can be changed. WHERE
        ' matches the row's Original values. AND binds tighter than OR, so the text test reads
        ' TX_CRAE = ? OR (? IS NULL AND TX_CRAE IS NULL). If no row matches, the adapter's Update
        ' raises DBConcurrencyException.
        cmdUpdate.CommandText = "UPDATE DIPAD_CRAE SET CD_CRAE = ?, TX_CRAE = ? WHERE (CD_CRAE = ?) AND (TX_CRAE = ? OR ? IS NULL AND TX_CRAE IS NULL)"
        cmdUpdate.Connection = conn
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("CD_CRAE", System.Data.OleDb.OleDbType.VarWChar, 4, "CD_CRAE"))
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("TX_CRAE", System.Data.OleDb.OleDbType.VarWChar, 100, "TX_CRAE"))
        ' The five parameters line up with the five markers from left to right: new code, new
        ' text, original code, original text for the equality test, and the original text again
        ' for the IS NULL test.
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_CRAE", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CRAE", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_CRAE", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CRAE", System.Data.DataRowVersion.Original, Nothing))
        ' The second copy is needed because the null test uses the original text a second time.
        ' Example: if TX_CRAE was read as null, TX_CRAE = NULL is unknown, but NULL IS NULL AND
        ' TX_CRAE IS NULL is true, so the row still matches.
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_CRAE1", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CRAE", System.Data.DataRowVersion.Original, Nothing))

        ' Delete uses only Original values. The code is compared directly, and the text is passed
        ' twice for the same null-tolerant test as the update.
        cmdDelete.CommandText = "DELETE FROM DIPAD_CRAE WHERE (CD_CRAE = ?) AND (TX_CRAE = ? OR ? IS NULL AND TX_CRAE IS NULL)"
        cmdDelete.Connection = conn
        cmdDelete.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_CD_CRAE", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CD_CRAE", System.Data.DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_CRAE", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CRAE", System.Data.DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TX_CRAE1", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TX_CRAE", System.Data.DataRowVersion.Original, Nothing))

        ' With all four commands set, da.Update picks one per row: Added rows use InsertCommand,
        ' Modified rows use UpdateCommand and Deleted rows use DeleteCommand.
        da.SelectCommand = cmdSelect
        da.InsertCommand = cmdInsert
        da.UpdateCommand = cmdUpdate
        da.DeleteCommand = cmdDelete

        Return da
    End Function

#End Region

#Region "Tabla SECTOR"

    ''' <summary>
    ''' Same fill path as ObtenerCRAE, but the rows come back sorted by the description D_SECTOR_P
    ''' rather than by code.
    ''' </summary>
    Public Function ObtenerSector() As DataSet
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter
        da = GetAdapterSector()
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function

    Private Function GetAdapterSector() As OleDbDataAdapter
        Dim da As New OleDbDataAdapter
        Dim cmdSelect As New OleDbCommand
        Dim cmdInsert As New OleDbCommand
        Dim cmdUpdate As New OleDbCommand
        Dim cmdDelete As New OleDbCommand

        cmdSelect.CommandText = "SELECT C_SECTOR_P, D_SECTOR_P FROM PATC_SECTORES ORDER BY D_SECTOR_P "
        cmdSelect.Connection = conn

        cmdInsert.CommandText = "INSERT INTO PATC_SECTORES(C_SECTOR_P, D_SECTOR_P) VALUES (?, ?)"
        cmdInsert.Connection = conn
        ' C_SECTOR_P is sent as a SmallInt. Its size is given as 0 because a fixed-width type
        ' takes its width from the type itself.
        cmdInsert.Parameters.Add(New System.Data.OleDb.OleDbParameter("C_SECTOR_P", System.Data.OleDb.OleDbType.SmallInt, 0, "C_SECTOR_P"))
        cmdInsert.Parameters.Add(New System.Data.OleDb.OleDbParameter("D_SECTOR_P", System.Data.OleDb.OleDbType.VarWChar, 70, "D_SECTOR_P"))

        ' Same concurrency check as the CRAE update: C_SECTOR_P by equality, D_SECTOR_P with the
        ' null-tolerant test.
        cmdUpdate.CommandText = "UPDATE PATC_SECTORES SET C_SECTOR_P = ?, D_SECTOR_P = ? WHERE (C_SECTOR_P = ?) AND (D_SECTOR_P = ? OR ? IS NULL AND D_SECTOR_P IS NULL)"
        cmdUpdate.Connection = conn
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("C_SECTOR_P", System.Data.OleDb.OleDbType.SmallInt, 0, "C_SECTOR_P"))
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("D_SECTOR_P", System.Data.OleDb.OleDbType.VarWChar, 70, "D_SECTOR_P"))
        ' Order mirrors the markers: new code, new description, original code, then the original
        ' description twice.
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_C_SECTOR_P", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_SECTOR_P", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_D_SECTOR_P", System.Data.OleDb.OleDbType.VarWChar, 70, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_SECTOR_P", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_D_SECTOR_P1", System.Data.OleDb.OleDbType.VarWChar, 70, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_SECTOR_P", System.Data.DataRowVersion.Original, Nothing))

        cmdDelete.CommandText = "DELETE FROM PATC_SECTORES WHERE (C_SECTOR_P = ?) AND (D_SECTOR_P = ? OR ? IS NULL AND D_SECTOR_P IS NULL)"
        cmdDelete.Connection = conn
        ' Three delete markers: original code, then the original description twice.
        cmdDelete.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_C_SECTOR_P", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_SECTOR_P", System.Data.DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_D_SECTOR_P", System.Data.OleDb.OleDbType.VarWChar, 70, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_SECTOR_P", System.Data.DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_D_SECTOR_P1", System.Data.OleDb.OleDbType.VarWChar, 70, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_SECTOR_P", System.Data.DataRowVersion.Original, Nothing))

        da.SelectCommand = cmdSelect
        da.InsertCommand = cmdInsert
        da.UpdateCommand = cmdUpdate
        da.DeleteCommand = cmdDelete

        Return da
    End Function
#End Region

#Region "Formas Juridicas"

    ''' <summary>
    ''' There is no ORDER BY in this select, so the row order is whatever the database returns.
    ''' </summary>
    Public Function ObtenerFormaJuridica() As DataSet
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter
        da = GetAdapterFormaJuridica()
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function

    Private Function GetAdapterFormaJuridica() As OleDbDataAdapter
        Dim da As New OleDbDataAdapter
        Dim cmdSelect As New OleDbCommand
        Dim cmdInsert As New OleDbCommand
        Dim cmdUpdate As New OleDbCommand
        Dim cmdDelete As New OleDbCommand

        cmdSelect.CommandText = "SELECT C_FORMA_JURIDICA, D_FORMA_JURIDICA FROM PATC_FORMAS_JURIDICAS"
        cmdSelect.Connection = conn

        cmdInsert.CommandText = "INSERT INTO PATC_FORMAS_JURIDICAS(C_FORMA_JURIDICA, D_FORMA_JURIDICA) VALUES (?, ?)"
        cmdInsert.Connection = conn
        ' The code parameter has size 1, matching a one-character C_FORMA_JURIDICA.
        cmdInsert.Parameters.Add(New System.Data.OleDb.OleDbParameter("C_FORMA_JURIDICA", System.Data.OleDb.OleDbType.VarWChar, 1, "C_FORMA_JURIDICA"))
        cmdInsert.Parameters.Add(New System.Data.OleDb.OleDbParameter("D_FORMA_JURIDICA", System.Data.OleDb.OleDbType.VarWChar, 100, "D_FORMA_JURIDICA"))

        ' The WHERE clause has the same shape as the other tables: key by equality, description
        ' null-tolerant, five markers in all.
        cmdUpdate.CommandText = "UPDATE PATC_FORMAS_JURIDICAS SET C_FORMA_JURIDICA = ?, D_FORMA_JURIDICA = ? WHERE (C_FORMA_JURIDICA = ?) AND (D_FORMA_JURIDICA = ? OR ? IS NULL AND D_FORMA_JURIDICA IS NULL)"
        cmdUpdate.Connection = conn
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("C_FORMA_JURIDICA", System.Data.OleDb.OleDbType.VarWChar, 1, "C_FORMA_JURIDICA"))
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("D_FORMA_JURIDICA", System.Data.OleDb.OleDbType.VarWChar, 100, "D_FORMA_JURIDICA"))
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_C_FORMA_JURIDICA", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_FORMA_JURIDICA", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_D_FORMA_JURIDICA", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_FORMA_JURIDICA", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_D_FORMA_JURIDICA1", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_FORMA_JURIDICA", System.Data.DataRowVersion.Original, Nothing))

        cmdDelete.CommandText = "DELETE FROM PATC_FORMAS_JURIDICAS WHERE (C_FORMA_JURIDICA = ?) AND (D_FORMA_JURIDICA = ? OR ? IS NULL AND D_FORMA_JURIDICA IS NULL)"
        cmdDelete.Connection = conn
        cmdDelete.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_C_FORMA_JURIDICA", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_FORMA_JURIDICA", System.Data.DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_D_FORMA_JURIDICA", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_FORMA_JURIDICA", System.Data.DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_D_FORMA_JURIDICA1", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_FORMA_JURIDICA", System.Data.DataRowVersion.Original, Nothing))

        da.SelectCommand = cmdSelect
        da.InsertCommand = cmdInsert
        da.UpdateCommand = cmdUpdate
        da.DeleteCommand = cmdDelete

        Return da
    End Function

#End Region

#Region "Bancos"

    ''' <summary>
    ''' Fills a new DataSet the same way as the other Obtener functions. The select has no ORDER BY,
    ''' so the row order is not fixed.
    ''' </summary>
    Public Function ObtenerBancos() As DataSet
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter
        da = GetAdapterBancos()
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Saves all pending changes in the first table of ds and returns True only if da.Update
    ''' finishes without an exception. Any exception, including ds being Nothing or having no
    ''' tables, is shown in a message box and False is returned. Rows written before a failing row
    ''' stay saved, because no transaction is set on the commands.
    ''' </summary>
    Public Function GuardarBancos(ByVal ds As DataSet) As Boolean
        Dim resultado As Boolean = False
        Dim da As New OleDbDataAdapter
        ' A fresh adapter carries the same commands as the one used to read, so a DataSet returned
        ' by ObtenerBancos can be passed back here.
        da = GetAdapterBancos()
        Try
            ' Passing the table's own name as the source table lets the adapter's default
            ' pass-through mapping resolve to ds.Tables(0), whatever name that table was given
            ' when it was created.
            da.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function

    Private Function GetAdapterBancos() As OleDbDataAdapter
        Dim da As New OleDbDataAdapter
        Dim cmdSelect As New OleDbCommand
        Dim cmdInsert As New OleDbCommand
        Dim cmdUpdate As New OleDbCommand
        Dim cmdDelete As New OleDbCommand

        ' L_ACTIVO is read as text and sent as a one-character value.
        cmdSelect.CommandText = "SELECT C_BANCO, D_BANCO, L_ACTIVO FROM DIPA_BANCOS"
        cmdSelect.Connection = conn

        cmdInsert.CommandText = "INSERT INTO DIPA_BANCOS(C_BANCO, D_BANCO, L_ACTIVO) VALUES (?, ?, ?)"
        cmdInsert.Connection = conn
        cmdInsert.Parameters.Add(New System.Data.OleDb.OleDbParameter("C_BANCO", System.Data.OleDb.OleDbType.VarWChar, 4, "C_BANCO"))
        cmdInsert.Parameters.Add(New System.Data.OleDb.OleDbParameter("D_BANCO", System.Data.OleDb.OleDbType.VarWChar, 70, "D_BANCO"))
        cmdInsert.Parameters.Add(New System.Data.OleDb.OleDbParameter("L_ACTIVO", System.Data.OleDb.OleDbType.VarWChar, 1, "L_ACTIVO"))

        ' Eight markers: three new values, the original code, then original D_BANCO and original
        ' L_ACTIVO, each used twice by its null-tolerant test. A change to either column in the
        ' database since the read makes the update match no row.
        cmdUpdate.CommandText = "UPDATE DIPA_BANCOS SET C_BANCO = ?, D_BANCO = ?, L_ACTIVO = ? WHERE (C_BANCO = ?) AND (D_BANCO = ? OR ? IS NULL AND D_BANCO IS NULL) AND (L_ACTIVO = ? OR ? IS NULL AND L_ACTIVO IS NULL)"
        cmdUpdate.Connection = conn
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("C_BANCO", System.Data.OleDb.OleDbType.VarWChar, 4, "C_BANCO"))
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("D_BANCO", System.Data.OleDb.OleDbType.VarWChar, 70, "D_BANCO"))
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("L_ACTIVO", System.Data.OleDb.OleDbType.VarWChar, 1, "L_ACTIVO"))
        ' Parameter order follows the markers left to right: original code, original D_BANCO
        ' twice, original L_ACTIVO twice. These come after the three new-value parameters.
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_C_BANCO", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_BANCO", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_D_BANCO", System.Data.OleDb.OleDbType.VarWChar, 70, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_BANCO", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_D_BANCO1", System.Data.OleDb.OleDbType.VarWChar, 70, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_BANCO", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_L_ACTIVO", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "L_ACTIVO", System.Data.DataRowVersion.Original, Nothing))
        cmdUpdate.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_L_ACTIVO1", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "L_ACTIVO", System.Data.DataRowVersion.Original, Nothing))

        ' Seven markers: the original code, then D_BANCO and L_ACTIVO, each passed twice in the
        ' same pattern as the update.
        cmdDelete.CommandText = "DELETE FROM DIPA_BANCOS WHERE (C_BANCO = ?) AND (D_BANCO = ? OR ? IS NULL AND D_BANCO IS NULL) AND (L_ACTIVO = ? OR ? IS NULL AND L_ACTIVO IS NULL)"
        cmdDelete.Connection = conn
        cmdDelete.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_C_BANCO", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "C_BANCO", System.Data.DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_D_BANCO", System.Data.OleDb.OleDbType.VarWChar, 70, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_BANCO", System.Data.DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_D_BANCO1", System.Data.OleDb.OleDbType.VarWChar, 70, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "D_BANCO", System.Data.DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_L_ACTIVO", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "L_ACTIVO", System.Data.DataRowVersion.Original, Nothing))
        cmdDelete.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_L_ACTIVO1", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "L_ACTIVO", System.Data.DataRowVersion.Original, Nothing))

        da.SelectCommand = cmdSelect
        da.InsertCommand = cmdInsert
        da.UpdateCommand = cmdUpdate
        da.DeleteCommand = cmdDelete

        Return da
    End Function
#End Region

#Region "Declaraciones"
    ''' <summary>
    ''' Passes tipo, fecha and the two optional filters to GetAdapterDeclarativas and fills one
    ''' table with the result. lg_pago and id_declarativa are 0 when the caller omits them.
    ''' </summary>
    Public Function ObtenerDeclarativas(ByVal tipo As Integer, ByVal fecha As Date, Optional ByVal lg_pago As Integer = 0, Optional ByVal id_declarativa As Integer = 0) As DataSet
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter
        da = GetAdapterDeclarativas(tipo, fecha, lg_pago, id_declarativa)
        ds.Tables.Add()
        da.Fill(ds.Tables(0))
        Return ds
    End Function

    ''' <summary>
    ''' Same save flow as GuardarBancos. It returns True when da.Update succeeds, and otherwise
    ''' shows the exception message and returns False.
    ''' </summary>
    Public Function GuardarDeclarativas(ByVal ds As DataSet) As Boolean
        Dim resultado As Boolean = False
        Dim da As New OleDbDataAdapter
        ' In Visual Basic, Nothing passed for a Date parameter becomes the Date type's default
        ' value. da.Update runs only the adapter's insert, update and delete commands, never its
        ' select.
        da = GetAdapterDeclarativas(0, Nothing, 0, 0)
        Try
            ' Update works on the first table's row states. After a successful write each row is
            ' accepted, so calling this again with the same DataSet does not rewrite those rows.
            da.Update(ds, ds.Tables(0).TableName)
            resultado = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return resultado
    End Function

#End Region

End Class
