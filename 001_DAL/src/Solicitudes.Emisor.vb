' Builds an OleDb data adapter that reads and writes every row of the PATC_FASES table, and looks
' up the EMISOR entry of PATC_PARAMETROS through DatosMaestros. The adapter's four commands share
' the class connection conn. Each command uses "?" placeholders, which OleDb fills by position, so
' every parameter list must follow the exact order of the marks in its SQL. Update and delete
' match rows optimistically: a row is changed only if every column still holds the value it had
' when it was read, with null values compared explicitly. ObtenerEmisor does not use the adapter,
' and it reports any exception in a message box instead of passing it on.
Imports System.Data.OleDb
Imports System.Windows.Forms
Partial Public Class Solicitudes

    ''' <summary>
    ''' Returns a new adapter with no data loaded. A caller fills a table with it and later passes
    ''' the changed rows to Update. Update then runs the insert, update or delete command for each
    ''' row according to its state: Added, Modified or Deleted.
    ''' </summary>
    Private Function GetAdapterFases() As OleDbDataAdapter
        ' All four commands are created empty here and configured below. They are attached to the
        ' adapter only at the end, so the adapter is not usable until that point.
        Dim adapter As New OleDbDataAdapter()
        Dim insertCommand As New OleDbCommand()
        Dim selectCommand As New OleDbCommand()
        Dim updateCommand As New OleDbCommand()
        Dim deleteCommand As New OleDbCommand()

        ' There is no WHERE or ORDER BY, so Fill loads the whole table in whatever order the
        ' provider returns it. The filled DataTable's columns take these source names, and the
        ' SourceColumn values of the other three commands must match those names.
        selectCommand.CommandText = "SELECT CAB, COL1, COL10, COL11, COL12, COL13, COL14, COL15, COL16, COL17, COL18, COL2, COL3, COL4, COL5, COL6, COL7, COL8, COL9 FROM PATC_FASES"
        ' All commands share conn. If conn is closed, Fill and Update open it and close it again
        ' afterwards. If it is already open, they leave it open.
        selectCommand.Connection = conn

        ' There are nineteen placeholders, one per column, in the same order as the column list.
        ' For example, the third "?" receives COL10 and the twelfth receives COL2, because the
        ' columns run in text order rather than numeric order.
        insertCommand.CommandText = "INSERT INTO PATC_FASES(CAB, COL1, COL10, COL11, COL12, COL13, COL14, COL15, COL16, COL17, COL18, COL2, COL3, COL4, COL5, COL6, COL7, COL8, COL9) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        insertCommand.Connection = conn
        ' This short constructor (name, type, size, source column) reads the row's Current
        ' version, so the new row's edited values are inserted. Every column is declared as a
        ' Unicode string of size 50.
        insertCommand.Parameters.Add(New OleDbParameter("CAB", OleDbType.VarWChar, 50, "CAB"))
        insertCommand.Parameters.Add(New OleDbParameter("COL1", OleDbType.VarWChar, 50, "COL1"))
        insertCommand.Parameters.Add(New OleDbParameter("COL10", OleDbType.VarWChar, 50, "COL10"))
        insertCommand.Parameters.Add(New OleDbParameter("COL11", OleDbType.VarWChar, 50, "COL11"))
        insertCommand.Parameters.Add(New OleDbParameter("COL12", OleDbType.VarWChar, 50, "COL12"))
        insertCommand.Parameters.Add(New OleDbParameter("COL13", OleDbType.VarWChar, 50, "COL13"))
        insertCommand.Parameters.Add(New OleDbParameter("COL14", OleDbType.VarWChar, 50, "COL14"))
        insertCommand.Parameters.Add(New OleDbParameter("COL15", OleDbType.VarWChar, 50, "COL15"))
        insertCommand.Parameters.Add(New OleDbParameter("COL16", OleDbType.VarWChar, 50, "COL16"))
        insertCommand.Parameters.Add(New OleDbParameter("COL17", OleDbType.VarWChar, 50, "COL17"))
        insertCommand.Parameters.Add(New OleDbParameter("COL18", OleDbType.VarWChar, 50, "COL18"))
        ' The list jumps from COL18 back to COL2 to match the SQL's text order. Reordering only
        ' the SQL or only this list would shift each value into a neighbouring column.
        insertCommand.Parameters.Add(New OleDbParameter("COL2", OleDbType.VarWChar, 50, "COL2"))
        insertCommand.Parameters.Add(New OleDbParameter("COL3", OleDbType.VarWChar, 50, "COL3"))
        insertCommand.Parameters.Add(New OleDbParameter("COL4", OleDbType.VarWChar, 50, "COL4"))
        insertCommand.Parameters.Add(New OleDbParameter("COL5", OleDbType.VarWChar, 50, "COL5"))
        insertCommand.Parameters.Add(New OleDbParameter("COL6", OleDbType.VarWChar, 50, "COL6"))
        insertCommand.Parameters.Add(New OleDbParameter("COL7", OleDbType.VarWChar, 50, "COL7"))
        insertCommand.Parameters.Add(New OleDbParameter("COL8", OleDbType.VarWChar, 50, "COL8"))
        ' This is the last of the nineteen insert parameters. It fills the final placeholder,
        ' which belongs to COL9.
        insertCommand.Parameters.Add(New OleDbParameter("COL9", OleDbType.VarWChar, 50, "COL9"))

        ' The SET part takes 19 values. The WHERE part takes 1 + 18 × 2 = 37 values, for 56
        ' placeholders in total. The null branch exists because NULL = NULL is not true in SQL.
        ' AND binds tighter than OR, so each test reads as (COL1 = ?) OR (? IS NULL AND COL1 IS
        ' NULL). CAB has no null branch, so a row whose stored CAB is null is never matched.
        updateCommand.CommandText = "UPDATE PATC_FASES SET CAB = ?, COL1 = ?, COL10 = ?, COL11 = ?, COL12 = ?, COL13 = ?, COL14 = ?, COL15 = ?, COL16 = ?, COL17 = ?, COL18 = ?, COL2 = ?, COL3 = ?, COL4 = ?, COL5 = ?, COL6 = ?, COL7 = ?, COL8 = ?, COL9 = ? WHERE (CAB = ?) AND (COL1 = ? OR ? IS NULL AND COL1 IS NULL) AND (COL10 = ? OR ? IS NULL AND COL10 IS NULL) AND (COL11 = ? OR ? IS NULL AND COL11 IS NULL) AND (COL12 = ? OR ? IS NULL AND COL12 IS NULL) AND (COL13 = ? OR ? IS NULL AND COL13 IS NULL) AND (COL14 = ? OR ? IS NULL AND COL14 IS NULL) AND (COL15 = ? OR ? IS NULL AND COL15 IS NULL) AND (COL16 = ? OR ? IS NULL AND COL16 IS NULL) AND (COL17 = ? OR ? IS NULL AND COL17 IS NULL) AND (COL18 = ? OR ? IS NULL AND COL18 IS NULL) AND (COL2 = ? OR ? IS NULL AND COL2 IS NULL) AND (COL3 = ? OR ? IS NULL AND COL3 IS NULL) AND (COL4 = ? OR ? IS NULL AND COL4 IS NULL) AND (COL5 = ? OR ? IS NULL AND COL5 IS NULL) AND (COL6 = ? OR ? IS NULL AND COL6 IS NULL) AND (COL7 = ? OR ? IS NULL AND COL7 IS NULL) AND (COL8 = ? OR ? IS NULL AND COL8 IS NULL) AND (COL9 = ? OR ? IS NULL AND COL9 IS NULL)"
        updateCommand.Connection = conn
        ' The first nineteen parameters mirror the insert list and read Current values, so SET
        ' writes the edited values, including any change to CAB itself.
        updateCommand.Parameters.Add(New OleDbParameter("CAB", OleDbType.VarWChar, 50, "CAB"))
        updateCommand.Parameters.Add(New OleDbParameter("COL1", OleDbType.VarWChar, 50, "COL1"))
        updateCommand.Parameters.Add(New OleDbParameter("COL10", OleDbType.VarWChar, 50, "COL10"))
        updateCommand.Parameters.Add(New OleDbParameter("COL11", OleDbType.VarWChar, 50, "COL11"))
        updateCommand.Parameters.Add(New OleDbParameter("COL12", OleDbType.VarWChar, 50, "COL12"))
        updateCommand.Parameters.Add(New OleDbParameter("COL13", OleDbType.VarWChar, 50, "COL13"))
        updateCommand.Parameters.Add(New OleDbParameter("COL14", OleDbType.VarWChar, 50, "COL14"))
        updateCommand.Parameters.Add(New OleDbParameter("COL15", OleDbType.VarWChar, 50, "COL15"))
        updateCommand.Parameters.Add(New OleDbParameter("COL16", OleDbType.VarWChar, 50, "COL16"))
        updateCommand.Parameters.Add(New OleDbParameter("COL17", OleDbType.VarWChar, 50, "COL17"))
        updateCommand.Parameters.Add(New OleDbParameter("COL18", OleDbType.VarWChar, 50, "COL18"))
        updateCommand.Parameters.Add(New OleDbParameter("COL2", OleDbType.VarWChar, 50, "COL2"))
        updateCommand.Parameters.Add(New OleDbParameter("COL3", OleDbType.VarWChar, 50, "COL3"))
        updateCommand.Parameters.Add(New OleDbParameter("COL4", OleDbType.VarWChar, 50, "COL4"))
        updateCommand.Parameters.Add(New OleDbParameter("COL5", OleDbType.VarWChar, 50, "COL5"))
        updateCommand.Parameters.Add(New OleDbParameter("COL6", OleDbType.VarWChar, 50, "COL6"))
        updateCommand.Parameters.Add(New OleDbParameter("COL7", OleDbType.VarWChar, 50, "COL7"))
        updateCommand.Parameters.Add(New OleDbParameter("COL8", OleDbType.VarWChar, 50, "COL8"))
        updateCommand.Parameters.Add(New OleDbParameter("COL9", OleDbType.VarWChar, 50, "COL9"))
        ' From here on, the long constructor sets input direction, not nullable, precision and
        ' scale 0, the source column, and DataRowVersion.Original. The value therefore comes from
        ' the row as it was loaded or last accepted, not from the edit. This one fills the "CAB =
        ' ?" test.
        updateCommand.Parameters.Add(New OleDbParameter("Original_CAB", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CAB", DataRowVersion.Original, Nothing))
        ' Each nullable column gets two parameters that read the same original value. The first
        ' fills "COL1 = ?" and the second fills "? IS NULL". Example: if COL1 was loaded as null,
        ' the equality test is not true, but the second test is true and matches the stored null.
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL1", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL1", DataRowVersion.Original, Nothing))
        ' This name looks like it belongs to COL11, but the source column is COL1. Only the
        ' position counts for "?" placeholders, so the name just has to be distinct within the
        ' collection.
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL11", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL1", DataRowVersion.Original, Nothing))
        ' The same pairing repeats for COL10 through COL9 in the WHERE clause's text order. Adding
        ' or removing a column means changing both members of its pair and the SQL together.
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL10", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL10", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL101", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL10", DataRowVersion.Original, Nothing))
        ' The COL11 pair uses the suffixes 1 and 2 because "Original_COL11" is already taken by
        ' the COL1 pair above.
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL111", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL11", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL112", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL11", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL12", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL12", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL121", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL12", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL13", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL13", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL131", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL13", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL14", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL14", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL141", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL14", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL15", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL15", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL151", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL15", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL16", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL16", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL161", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL16", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL17", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL17", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL171", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL17", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL18", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL18", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL181", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL18", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL2", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL2", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL21", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL2", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL3", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL3", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL31", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL3", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL4", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL4", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL41", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL4", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL5", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL5", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL51", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL5", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL6", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL6", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL61", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL6", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL7", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL7", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL71", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL7", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL8", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL8", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL81", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL8", DataRowVersion.Original, Nothing))
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL9", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL9", DataRowVersion.Original, Nothing))
        ' This is parameter 56, the second COL9 value, and it matches the last placeholder of the
        ' WHERE clause.
        updateCommand.Parameters.Add(New OleDbParameter("Original_COL91", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL9", DataRowVersion.Original, Nothing))

        ' This uses the same WHERE clause as the update, so a row is deleted only if it is
        ' unchanged since it was read. When no row matches, the adapter's Update raises
        ' DBConcurrencyException by default instead of silently skipping the row.
        deleteCommand.CommandText = "DELETE FROM PATC_FASES WHERE (CAB = ?) AND (COL1 = ? OR ? IS NULL AND COL1 IS NULL) AND (COL10 = ? OR ? IS NULL AND COL10 IS NULL) AND (COL11 = ? OR ? IS NULL AND COL11 IS NULL) AND (COL12 = ? OR ? IS NULL AND COL12 IS NULL) AND (COL13 = ? OR ? IS NULL AND COL13 IS NULL) AND (COL14 = ? OR ? IS NULL AND COL14 IS NULL) AND (COL15 = ? OR ? IS NULL AND COL15 IS NULL) AND (COL16 = ? OR ? IS NULL AND COL16 IS NULL) AND (COL17 = ? OR ? IS NULL AND COL17 IS NULL) AND (COL18 = ? OR ? IS NULL AND COL18 IS NULL) AND (COL2 = ? OR ? IS NULL AND COL2 IS NULL) AND (COL3 = ? OR ? IS NULL AND COL3 IS NULL) AND (COL4 = ? OR ? IS NULL AND COL4 IS NULL) AND (COL5 = ? OR ? IS NULL AND COL5 IS NULL) AND (COL6 = ? OR ? IS NULL AND COL6 IS NULL) AND (COL7 = ? OR ? IS NULL AND COL7 IS NULL) AND (COL8 = ? OR ? IS NULL AND COL8 IS NULL) AND (COL9 = ? OR ? IS NULL AND COL9 IS NULL)"
        deleteCommand.Connection = conn
        ' The delete has no SET part, so the list starts directly with the original CAB. Its 37
        ' parameters all read the Original version, which is the only version a deleted DataRow
        ' still holds.
        deleteCommand.Parameters.Add(New OleDbParameter("Original_CAB", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CAB", DataRowVersion.Original, Nothing))
        ' This is the same pair layout as in the update command: the first parameter fills "COL1 =
        ' ?" and the next fills "? IS NULL".
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL1", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL1", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL11", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL1", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL10", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL10", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL101", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL10", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL111", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL11", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL112", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL11", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL12", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL12", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL121", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL12", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL13", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL13", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL131", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL13", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL14", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL14", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL141", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL14", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL15", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL15", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL151", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL15", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL16", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL16", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL161", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL16", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL17", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL17", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL171", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL17", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL18", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL18", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL181", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL18", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL2", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL2", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL21", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL2", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL3", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL3", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL31", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL3", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL4", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL4", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL41", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL4", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL5", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL5", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL51", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL5", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL6", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL6", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL61", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL6", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL7", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL7", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL71", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL7", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL8", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL8", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL81", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL8", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL9", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL9", DataRowVersion.Original, Nothing))
        deleteCommand.Parameters.Add(New OleDbParameter("Original_COL91", OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "COL9", DataRowVersion.Original, Nothing))

        ' If a row needs a command that has not been assigned, Update throws
        ' InvalidOperationException. All four are set so that any mix of added, modified and
        ' deleted rows can be saved.
        adapter.DeleteCommand = deleteCommand
        adapter.InsertCommand = insertCommand
        adapter.SelectCommand = selectCommand
        adapter.UpdateCommand = updateCommand
        ' Each call builds a fresh adapter and fresh commands. The caller owns them and is
        ' responsible for disposing them.
        Return adapter
    End Function

    ''' <summary>
    ''' Returns whatever DataSet DatosMaestros gives for the EMISOR entry of PATC_PARAMETROS. It
    ''' never throws to its caller.
    ''' </summary>
    Public Function ObtenerEmisor() As DataSet
        ' The DataSet is created before the Try block, so it is what gets returned if the lookup
        ' throws before the assignment. On failure, callers receive an empty DataSet rather than
        ' Nothing.
        Dim Datos As New DataSet
        Try
            ' A new DatosMaestros instance is created for each call, and nothing from it is kept
            ' after the method returns.
            Dim bd As New DatosMaestros
            ' The result replaces the pre-made DataSet. If ObtenerDato returns Nothing, this
            ' method returns Nothing as well. The third argument is passed as an empty string
            ' exactly as shown.
            Datos = bd.ObtenerDato("PATC_PARAMETROS", "EMISOR", "")
            ' This only drops the local reference and does not dispose anything. The object
            ' becomes collectable when the method ends either way.
            bd = Nothing
        Catch exc As Exception
            ' The exception is not rethrown. The user sees only its message in a modal dialog that
            ' blocks until dismissed, and the caller can detect the failure only by the DataSet
            ' being empty.
            MessageBox.Show(exc.Message)
        End Try

        ' The return happens after the Try block, so it runs on both the success path and the
        ' failure path.
        Return Datos
    End Function


End Class
