/*
 * Holds one in-memory table of subsidy rows, each keyed by a request id and a subsidy id, inside a
 * strongly typed DataSet, with typed column, row and event access on top of ADO.NET. The DataSet
 * builds its schema in InitClass, or rebuilds it from serialized XML, and then caches the typed
 * table in a field through InitVars. The table class defines the seven columns and the composite
 * key, and it wraps the base row events in typed events. The row class reads and writes cells
 * through the table's cached DataColumn fields. Any path that adds, replaces or clones tables must
 * end with InitVars, or those cached fields stay stale or null.
 */
using System;
using System.Data;
using System.Runtime.Serialization;
using System.ComponentModel;
using System.Collections;
using System.Diagnostics;
using System.IO;
using System.Xml;
using System.Xml.Schema;
using System.Data.SqlTypes;
using Microsoft.VisualBasic.CompilerServices;
namespace BOL {
    [System.Serializable]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.ComponentModel.ToolboxItem(true)]
    public class dsSubvenciones : System.Data.DataSet {
    /// <summary>
    /// Cached typed reference to the single table; InitVars and InitClass set it, and it becomes
    /// null if the table is removed or missing after deserialization.
    /// </summary>
    private PATCD_SUBVENCIONES_RELACIONADADataTable tablePATCD_SUBVENCIONES_RELACIONADA;
    public delegate void PATCD_SUBVENCIONES_RELACIONADARowChangeEventHandler(System.Object sender, PATCD_SUBVENCIONES_RELACIONADARowChangeEvent e);
    /// <summary>
    /// Default construction builds the fixed schema, then watches Tables and Relations so removing
    /// the table refreshes the cached field.
    /// </summary>
    public dsSubvenciones() : base() {
    this.InitClass();
    var schemaChangedHandler1 = new System.ComponentModel.CollectionChangeEventHandler(SchemaChanged);
    this.Tables.CollectionChanged += schemaChangedHandler1;
    this.Relations.CollectionChanged += schemaChangedHandler1;
}
    /// <summary>
    /// Deserialization constructor: the stored "XmlSchema" entry decides whether the schema is
    /// rebuilt from that XML or from InitClass.
    /// </summary>
    protected dsSubvenciones(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context) {
string strSchema = Conversions.ToString(info.GetValue("XmlSchema", typeof(string)));
if (strSchema != null) {
    // The schema is read into a plain DataSet first; the typed table is then added by copying only
    // its table-level settings from that schema.
    System.Data.DataSet ds = new System.Data.DataSet();
    ds.ReadXmlSchema(new XmlTextReader(new StringReader(strSchema)));
    if ((((ds.Tables["PATCD_SUBVENCIONES_RELACIONADA"] != null))))
        this.Tables.Add(new PATCD_SUBVENCIONES_RELACIONADADataTable(ds.Tables["PATCD_SUBVENCIONES_RELACIONADA"]));
    this.DataSetName = ds.DataSetName;
    this.Prefix = ds.Prefix;
    this.Namespace = ds.Namespace;
    this.Locale = ds.Locale;
    this.CaseSensitive = ds.CaseSensitive;
    this.EnforceConstraints = ds.EnforceConstraints;
    // Merge with MissingSchemaAction.Add supplies the columns and constraints that the copy
    // constructor does not create; InitVars must come after it so the column fields find those
    // columns.
    this.Merge(ds, false, System.Data.MissingSchemaAction.Add);
    this.InitVars();
}
else {
    this.InitClass();
}
// Row data is loaded only after the schema exists, whichever branch built it.
this.GetSerializationData(info, context);
var schemaChangedHandler1 = new System.ComponentModel.CollectionChangeEventHandler(SchemaChanged);
this.Tables.CollectionChanged += schemaChangedHandler1;
this.Relations.CollectionChanged += schemaChangedHandler1;
}

    [System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),
     System.ComponentModel.Browsable(false)]
    public PATCD_SUBVENCIONES_RELACIONADADataTable PATCD_SUBVENCIONES_RELACIONADA {
        get {
            return this.tablePATCD_SUBVENCIONES_RELACIONADA;
        }
    }

    /// <summary>
    /// The base Clone builds a copy of this type with the same schema; InitVars then points the
    /// clone's field at the clone's own table.
    /// </summary>
    public override System.Data.DataSet Clone() {
        dsSubvenciones cln = (dsSubvenciones)(base.Clone());
        cln.InitVars();
        return cln;
    }

    /// <summary>
    /// Returning false keeps the Tables and Relations collections out of designer serialization,
    /// because InitClass builds them from code.
    /// </summary>
    protected override bool ShouldSerializeTables() {
        return false;
    }

    protected override bool ShouldSerializeRelations() {
        return false;
    }

    /// <summary>
    /// Reset empties this DataSet, so no earlier tables remain when the read schema and data are
    /// copied in. The steps after it match the deserialization constructor.
    /// </summary>
    protected override void ReadXmlSerializable(System.Xml.XmlReader reader) {
        this.Reset();
        System.Data.DataSet ds = new System.Data.DataSet();
        // ReadXml on a plain DataSet picks up whatever schema and rows the XML carries; a missing
        // PATCD_SUBVENCIONES_RELACIONADA table just leaves the typed field null after InitVars.
        ds.ReadXml(reader);
        if ((((ds.Tables["PATCD_SUBVENCIONES_RELACIONADA"] != null))))
            this.Tables.Add(new PATCD_SUBVENCIONES_RELACIONADADataTable(ds.Tables["PATCD_SUBVENCIONES_RELACIONADA"]));
        this.DataSetName = ds.DataSetName;
        this.Prefix = ds.Prefix;
        this.Namespace = ds.Namespace;
        this.Locale = ds.Locale;
        this.CaseSensitive = ds.CaseSensitive;
        this.EnforceConstraints = ds.EnforceConstraints;
        this.Merge(ds, false, System.Data.MissingSchemaAction.Add);
        this.InitVars();
    }

    /// <summary>
    /// Writes this DataSet's schema to a memory stream and parses it back as an XmlSchema object.
    /// </summary>
    protected override System.Xml.Schema.XmlSchema GetSchemaSerializable() {
        System.IO.MemoryStream stream = new System.IO.MemoryStream();
        this.WriteXmlSchema(new XmlTextWriter(stream, null));
        // Rewinding is required, because after writing the stream sits at its end and the reader
        // would see no content.
        stream.Position = 0;
        return System.Xml.Schema.XmlSchema.Read(new XmlTextReader(stream), null);
    }

    /// <summary>
    /// Re-reads the table by name and then the table's column fields. The cast throws
    /// InvalidCastException if a table of that name exists but is not the typed class.
    /// </summary>
    internal void InitVars() {
        this.tablePATCD_SUBVENCIONES_RELACIONADA = (PATCD_SUBVENCIONES_RELACIONADADataTable)(this.Tables["PATCD_SUBVENCIONES_RELACIONADA"]);
        if ((this.tablePATCD_SUBVENCIONES_RELACIONADA != null))
            this.tablePATCD_SUBVENCIONES_RELACIONADA.InitVars();
    }

    /// <summary>
    /// Builds the fixed schema: en-US locale, case-insensitive comparisons, constraints enforced,
    /// and one table.
    /// </summary>
    private void InitClass() {
        this.DataSetName = "dsSubvenciones";
        this.Prefix = "";
        this.Namespace = "http://tempuri.org/dsSubvenciones.xsd";
        this.Locale = new System.Globalization.CultureInfo("en-US");
        this.CaseSensitive = false;
        this.EnforceConstraints = true;
        this.tablePATCD_SUBVENCIONES_RELACIONADA = new PATCD_SUBVENCIONES_RELACIONADADataTable();
        this.Tables.Add(this.tablePATCD_SUBVENCIONES_RELACIONADA);
    }

    private bool ShouldSerializePATCD_SUBVENCIONES_RELACIONADA() {
        return false;
    }

    /// <summary>
    /// Only Remove actions matter: after a removal InitVars finds no table and clears the cached
    /// field, so it does not keep pointing at a detached table.
    /// </summary>
    private void SchemaChanged(object sender, System.ComponentModel.CollectionChangeEventArgs e) {
        if ((e.Action == System.ComponentModel.CollectionChangeAction.Remove))
            this.InitVars();
    }

    /// <summary>
///Represents the strongly named DataTable class.
///</summary>
[System.Diagnostics.DebuggerStepThrough]
public class PATCD_SUBVENCIONES_RELACIONADADataTable : System.Data.DataTable, System.Collections.IEnumerable {
    
    /// <summary>
    /// Cached columns, filled by InitClass for a new table or by InitVars after clone or
    /// deserialization; row properties read them on every access.
    /// </summary>
    private System.Data.DataColumn columnID_SOLICITUD;
    
    private System.Data.DataColumn columnID_SUBVENCION;
    
    private System.Data.DataColumn columnTX_SOLICITADA_APROBADA;
    
    private System.Data.DataColumn columnFH_SOLICITADA_APROBADA;
    
    private System.Data.DataColumn columnTX_OTRA_ADMINISTRACION;
    
    private System.Data.DataColumn columnNU_IMPORTE;
    
    private System.Data.DataColumn columnLG_MINIMIS;
    
    /// <summary>
    /// The four typed events carry the same row and action as the base DataTable events and are
    /// raised right after them.
    /// </summary>
    public event PATCD_SUBVENCIONES_RELACIONADARowChangeEventHandler PATCD_SUBVENCIONES_RELACIONADARowChanging;
    
    public event PATCD_SUBVENCIONES_RELACIONADARowChangeEventHandler PATCD_SUBVENCIONES_RELACIONADARowDeleting;
    
    public event PATCD_SUBVENCIONES_RELACIONADARowChangeEventHandler PATCD_SUBVENCIONES_RELACIONADARowDeleted;
    
    public event PATCD_SUBVENCIONES_RELACIONADARowChangeEventHandler PATCD_SUBVENCIONES_RELACIONADARowChanged;
    
    /// <summary>
    /// Builds a fresh table named PATCD_SUBVENCIONES_RELACIONADA with all columns and the key.
    /// </summary>
    internal PATCD_SUBVENCIONES_RELACIONADADataTable() : 
            base("PATCD_SUBVENCIONES_RELACIONADA") {
        this.InitClass();
    }
    
    /// <summary>
    /// Copies only table-level settings from a schema table, without columns; the column fields
    /// stay null until Merge and InitVars run. Case sensitivity, locale and namespace are set only
    /// when the source differs from its DataSet, so matching values stay inherited; table.DataSet
    /// must be non-null.
    /// </summary>
    internal PATCD_SUBVENCIONES_RELACIONADADataTable(System.Data.DataTable table) : 
            base(table.TableName) {
        if ((table.CaseSensitive != table.DataSet.CaseSensitive))
            this.CaseSensitive = table.CaseSensitive;
        if ((Operators.CompareString(table.Locale.ToString(), table.DataSet.Locale.ToString(), false) != 0))
            this.Locale = table.Locale;
        if ((Operators.CompareString(table.Namespace, table.DataSet.Namespace, false) != 0))
            this.Namespace = table.Namespace;
        this.Prefix = table.Prefix;
        this.MinimumCapacity = table.MinimumCapacity;
        this.DisplayExpression = table.DisplayExpression;
    }
    
    /// <summary>
    ///Gets the number of rows in the table.
    ///</summary>
    [System.ComponentModel.Browsable(false)]
    public int Count {
        get {
            return this.Rows.Count;
        }
    }
    
    /// <summary>
    ///Gets the column object ID_SOLICITUD
    ///</summary>
    internal DataColumn ID_SOLICITUDColumn {
        get {
            return this.columnID_SOLICITUD;
        }
    }
    
    /// <summary>
    ///Gets the column object ID_SUBVENCION
    ///</summary>
    internal DataColumn ID_SUBVENCIONColumn {
        get {
            return this.columnID_SUBVENCION;
        }
    }
    
    /// <summary>
    ///Gets the column object TX_SOLICITADA_APROBADA
    ///</summary>
    internal DataColumn TX_SOLICITADA_APROBADAColumn {
        get {
            return this.columnTX_SOLICITADA_APROBADA;
        }
    }
    
    /// <summary>
    ///Gets the column object FH_SOLICITADA_APROBADA
    ///</summary>
    internal DataColumn FH_SOLICITADA_APROBADAColumn {
        get {
            return this.columnFH_SOLICITADA_APROBADA;
        }
    }
    
    /// <summary>
    ///Gets the column object TX_OTRA_ADMINISTRACION
    ///</summary>
    internal DataColumn TX_OTRA_ADMINISTRACIONColumn {
        get {
            return this.columnTX_OTRA_ADMINISTRACION;
        }
    }
    
    /// <summary>
    ///Gets the column object NU_IMPORTE
    ///</summary>
    internal DataColumn NU_IMPORTEColumn {
        get {
            return this.columnNU_IMPORTE;
        }
    }
    
    /// <summary>
    ///Gets the column object LG_MINIMIS
    ///</summary>
    internal DataColumn LG_MINIMISColumn {
        get {
            return this.columnLG_MINIMIS;
        }
    }
    
    /// <summary>
    ///Gets the PATCD_SUBVENCIONES_RELACIONADARow object at the specified index.
    ///</summary>
    public PATCD_SUBVENCIONES_RELACIONADARow this[int index] {
        get {
            return ((PATCD_SUBVENCIONES_RELACIONADARow)(this.Rows[index]));
        }
    }
    
    /// <summary>
    ///Adds a PATCD_SUBVENCIONES_RELACIONADARow object to the table.
    ///</summary>
    public void AddPATCD_SUBVENCIONES_RELACIONADARow(PATCD_SUBVENCIONES_RELACIONADARow row) {
        this.Rows.Add(row);
    }
    
    /// <summary>
    ///Adds a PATCD_SUBVENCIONES_RELACIONADARow object to the table.
    ///</summary>
    public PATCD_SUBVENCIONES_RELACIONADARow AddPATCD_SUBVENCIONES_RELACIONADARow(int ID_SOLICITUD, int ID_SUBVENCION, string TX_SOLICITADA_APROBADA, System.DateTime FH_SOLICITADA_APROBADA, string TX_OTRA_ADMINISTRACION, double NU_IMPORTE, int LG_MINIMIS) {
        PATCD_SUBVENCIONES_RELACIONADARow rowPATCD_SUBVENCIONES_RELACIONADARow;
        rowPATCD_SUBVENCIONES_RELACIONADARow = ((PATCD_SUBVENCIONES_RELACIONADARow)(this.NewRow()));
        rowPATCD_SUBVENCIONES_RELACIONADARow.ItemArray = new object[] {
                ID_SOLICITUD,
                ID_SUBVENCION,
                TX_SOLICITADA_APROBADA,
                FH_SOLICITADA_APROBADA,
                TX_OTRA_ADMINISTRACION,
                NU_IMPORTE,
                LG_MINIMIS};
        this.Rows.Add(rowPATCD_SUBVENCIONES_RELACIONADARow);
        return rowPATCD_SUBVENCIONES_RELACIONADARow;
    }
    
    /// <summary>
    ///Finds a PATCD_SUBVENCIONES_RELACIONADARow object by its key expression values.
    ///</summary>
    public PATCD_SUBVENCIONES_RELACIONADARow FindByID_SOLICITUDID_SUBVENCION(int ID_SOLICITUD, int ID_SUBVENCION) {
        return ((PATCD_SUBVENCIONES_RELACIONADARow)(this.Rows.Find(new object[] {
                    ID_SOLICITUD,
                    ID_SUBVENCION})));
    }

    /// <summary>
    /// Enumerates the Rows collection, so callers iterating the table get DataRow items typed as
    /// PATCD_SUBVENCIONES_RELACIONADARow.
    /// </summary>
    public System.Collections.IEnumerator GetEnumerator() {
        return this.Rows.GetEnumerator();
    }
    
    /// <summary>
    /// InitVars on the clone refreshes its column fields from its own Columns collection.
    /// </summary>
    public override System.Data.DataTable Clone() {
        PATCD_SUBVENCIONES_RELACIONADADataTable cln = ((PATCD_SUBVENCIONES_RELACIONADADataTable)(base.Clone()));
        cln.InitVars();
        return cln;
    }
    
    /// <summary>
    /// The base class calls this when cloning or copying, so copies keep the typed class and its
    /// InitClass schema.
    /// </summary>
    protected override System.Data.DataTable CreateInstance() {
        return new PATCD_SUBVENCIONES_RELACIONADADataTable();
    }
    
    /// <summary>
    /// Looks up each column by name; a column absent from the collection leaves its field null.
    /// </summary>
    internal void InitVars() {
        this.columnID_SOLICITUD = base.Columns["ID_SOLICITUD"];
        this.columnID_SUBVENCION = base.Columns["ID_SUBVENCION"];
        this.columnTX_SOLICITADA_APROBADA = base.Columns["TX_SOLICITADA_APROBADA"];
        this.columnFH_SOLICITADA_APROBADA = base.Columns["FH_SOLICITADA_APROBADA"];
        this.columnTX_OTRA_ADMINISTRACION = base.Columns["TX_OTRA_ADMINISTRACION"];
        this.columnNU_IMPORTE = base.Columns["NU_IMPORTE"];
        this.columnLG_MINIMIS = base.Columns["LG_MINIMIS"];
    }
    
    private void InitClass() {
        this.columnID_SOLICITUD = new System.Data.DataColumn("ID_SOLICITUD", typeof(int), null, System.Data.MappingType.Element);
        base.Columns.Add(this.columnID_SOLICITUD);
        this.columnID_SUBVENCION = new System.Data.DataColumn("ID_SUBVENCION", typeof(int), null, System.Data.MappingType.Element);
        base.Columns.Add(this.columnID_SUBVENCION);
        this.columnTX_SOLICITADA_APROBADA = new System.Data.DataColumn("TX_SOLICITADA_APROBADA", typeof(string), null, System.Data.MappingType.Element);
        base.Columns.Add(this.columnTX_SOLICITADA_APROBADA);
        this.columnFH_SOLICITADA_APROBADA = new System.Data.DataColumn("FH_SOLICITADA_APROBADA", typeof(System.DateTime), null, System.Data.MappingType.Element);
        base.Columns.Add(this.columnFH_SOLICITADA_APROBADA);
        this.columnTX_OTRA_ADMINISTRACION = new System.Data.DataColumn("TX_OTRA_ADMINISTRACION", typeof(string), null, System.Data.MappingType.Element);
        base.Columns.Add(this.columnTX_OTRA_ADMINISTRACION);
        this.columnNU_IMPORTE = new System.Data.DataColumn("NU_IMPORTE", typeof(double), null, System.Data.MappingType.Element);
        base.Columns.Add(this.columnNU_IMPORTE);
        this.columnLG_MINIMIS = new System.Data.DataColumn("LG_MINIMIS", typeof(int), null, System.Data.MappingType.Element);
        base.Columns.Add(this.columnLG_MINIMIS);
        // The true flag makes this two-column unique constraint the primary key, which
        // FindByID_SOLICITUDID_SUBVENCION relies on.
        this.Constraints.Add(new System.Data.UniqueConstraint("dsSubvencionesKey1", new DataColumn[] {
                        this.columnID_SOLICITUD,
                        this.columnID_SUBVENCION}, true));
        // Both key columns reject DBNull, so they have no Is/Set...Null helpers on the row.
        this.columnID_SOLICITUD.AllowDBNull = false;
        this.columnID_SUBVENCION.AllowDBNull = false;
    }
    
    /// <summary>
    ///Creates a new PATCD_SUBVENCIONES_RELACIONADARow object.
    ///</summary>
    public PATCD_SUBVENCIONES_RELACIONADARow NewPATCD_SUBVENCIONES_RELACIONADARow() {
        return ((PATCD_SUBVENCIONES_RELACIONADARow)(this.NewRow()));
    }
    
    /// <summary>
    /// Overriding the builder makes every NewRow call, including those inside the base class,
    /// create the typed row.
    /// </summary>
    protected override System.Data.DataRow NewRowFromBuilder(System.Data.DataRowBuilder builder) {
        return new PATCD_SUBVENCIONES_RELACIONADARow(builder);
    }
    
    protected override System.Type GetRowType() {
        return typeof(PATCD_SUBVENCIONES_RELACIONADARow);
    }
    
    /// <summary>
    /// The base handler runs first, so untyped RowChanged subscribers are notified before the typed
    /// event.
    /// </summary>
    protected override void OnRowChanged(System.Data.DataRowChangeEventArgs e) {
        base.OnRowChanged(e);
        if ((this.PATCD_SUBVENCIONES_RELACIONADARowChanged != null))
            this.PATCD_SUBVENCIONES_RELACIONADARowChanged(this, new PATCD_SUBVENCIONES_RELACIONADARowChangeEvent(((PATCD_SUBVENCIONES_RELACIONADARow)(e.Row)), e.Action));
    }
    
    /// <summary>
    /// Exceptions thrown by RowChanging handlers, base or typed, propagate out of the change being
    /// made.
    /// </summary>
    protected override void OnRowChanging(System.Data.DataRowChangeEventArgs e) {
        base.OnRowChanging(e);
        if ((this.PATCD_SUBVENCIONES_RELACIONADARowChanging != null))
            this.PATCD_SUBVENCIONES_RELACIONADARowChanging(this, new PATCD_SUBVENCIONES_RELACIONADARowChangeEvent(((PATCD_SUBVENCIONES_RELACIONADARow)(e.Row)), e.Action));
    }
    
    protected override void OnRowDeleted(System.Data.DataRowChangeEventArgs e) {
        base.OnRowDeleted(e);
        if ((this.PATCD_SUBVENCIONES_RELACIONADARowDeleted != null))
            this.PATCD_SUBVENCIONES_RELACIONADARowDeleted(this, new PATCD_SUBVENCIONES_RELACIONADARowChangeEvent(((PATCD_SUBVENCIONES_RELACIONADARow)(e.Row)), e.Action));
    }
    
    /// <summary>
    /// The typed row passed here is still readable, because the deletion is not yet complete.
    /// </summary>
    protected override void OnRowDeleting(System.Data.DataRowChangeEventArgs e) {
        base.OnRowDeleting(e);
        if ((this.PATCD_SUBVENCIONES_RELACIONADARowDeleting != null))
            this.PATCD_SUBVENCIONES_RELACIONADARowDeleting(this, new PATCD_SUBVENCIONES_RELACIONADARowChangeEvent(((PATCD_SUBVENCIONES_RELACIONADARow)(e.Row)), e.Action));
    }
    
    /// <summary>
    ///Removes a PATCD_SUBVENCIONES_RELACIONADARow object from the table.
    ///</summary>
    public void RemovePATCD_SUBVENCIONES_RELACIONADARow(PATCD_SUBVENCIONES_RELACIONADARow row) {
        this.Rows.Remove(row);
    }
}
    
    /// <summary>
///Represents strongly named DataRow class.
///</summary>
[System.Diagnostics.DebuggerStepThrough]
public class PATCD_SUBVENCIONES_RELACIONADARow : System.Data.DataRow {
    
    /// <summary>
    /// Typed table cached at construction so each property can reach the column fields without
    /// casting Table again.
    /// </summary>
    private PATCD_SUBVENCIONES_RELACIONADADataTable tablePATCD_SUBVENCIONES_RELACIONADA;
    
    internal PATCD_SUBVENCIONES_RELACIONADARow(System.Data.DataRowBuilder rb) : 
            base(rb) {
        this.tablePATCD_SUBVENCIONES_RELACIONADA = ((PATCD_SUBVENCIONES_RELACIONADADataTable)(this.Table));
    }
    
    /// <summary>
    /// Plain casts: a key column holding DBNull would raise InvalidCastException here, not
    /// StrongTypingException.
    /// </summary>
    public int ID_SOLICITUD {
        get {
            return ((int)(this[this.tablePATCD_SUBVENCIONES_RELACIONADA.ID_SOLICITUDColumn]));
        }
        set {
            this[this.tablePATCD_SUBVENCIONES_RELACIONADA.ID_SOLICITUDColumn] = value;
        }
    }
    
    public int ID_SUBVENCION {
        get {
            return ((int)(this[this.tablePATCD_SUBVENCIONES_RELACIONADA.ID_SUBVENCIONColumn]));
        }
        set {
            this[this.tablePATCD_SUBVENCIONES_RELACIONADA.ID_SUBVENCIONColumn] = value;
        }
    }
    
    /// <summary>
    /// Reading a DBNull cell makes the conversion throw InvalidCastException, which is rethrown as
    /// StrongTypingException; call IsTX_SOLICITADA_APROBADANull first to avoid it.
    /// </summary>
    public string TX_SOLICITADA_APROBADA {
        get {
            try {
                return Conversions.ToString(this[this.tablePATCD_SUBVENCIONES_RELACIONADA.TX_SOLICITADA_APROBADAColumn]);
            }
            catch (System.InvalidCastException e) {
                // Records the exception in the Visual Basic runtime's error state before the
                // wrapper exception is thrown.
                ProjectData.SetProjectError(e);
                InvalidCastException ex = (InvalidCastException)e;
                throw new System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
            }
        }
        set {
            this[this.tablePATCD_SUBVENCIONES_RELACIONADA.TX_SOLICITADA_APROBADAColumn] = value;
        }
    }
    
    /// <summary>
    /// Same DBNull rule as the text properties: check IsFH_SOLICITADA_APROBADANull before reading.
    /// </summary>
    public System.DateTime FH_SOLICITADA_APROBADA {
        get {
            try {
                return Conversions.ToDate(this[this.tablePATCD_SUBVENCIONES_RELACIONADA.FH_SOLICITADA_APROBADAColumn]);
            }
            catch (System.InvalidCastException e) {
                ProjectData.SetProjectError(e);
                InvalidCastException ex = (InvalidCastException)e;
                throw new System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
            }
        }
        set {
            this[this.tablePATCD_SUBVENCIONES_RELACIONADA.FH_SOLICITADA_APROBADAColumn] = value;
        }
    }
    
    public string TX_OTRA_ADMINISTRACION {
        get {
            try {
                return Conversions.ToString(this[this.tablePATCD_SUBVENCIONES_RELACIONADA.TX_OTRA_ADMINISTRACIONColumn]);
            }
            catch (System.InvalidCastException e) {
                ProjectData.SetProjectError(e);
                InvalidCastException ex = (InvalidCastException)e;
                throw new System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
            }
        }
        set {
            this[this.tablePATCD_SUBVENCIONES_RELACIONADA.TX_OTRA_ADMINISTRACIONColumn] = value;
        }
    }
    
    /// <summary>
    /// The amount is stored as double; a DBNull cell throws StrongTypingException rather than
    /// returning 0.
    /// </summary>
    public double NU_IMPORTE {
        get {
            try {
                return Conversions.ToDouble(this[this.tablePATCD_SUBVENCIONES_RELACIONADA.NU_IMPORTEColumn]);
            }
            catch (System.InvalidCastException e) {
                ProjectData.SetProjectError(e);
                InvalidCastException ex = (InvalidCastException)e;
                throw new System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
            }
        }
        set {
            this[this.tablePATCD_SUBVENCIONES_RELACIONADA.NU_IMPORTEColumn] = value;
        }
    }
    
    /// <summary>
    /// Stored as int; as with the other optional columns, reading DBNull throws
    /// StrongTypingException.
    /// </summary>
    public int LG_MINIMIS {
        get {
            try {
                return Conversions.ToInteger(this[this.tablePATCD_SUBVENCIONES_RELACIONADA.LG_MINIMISColumn]);
            }
            catch (System.InvalidCastException e) {
                ProjectData.SetProjectError(e);
                InvalidCastException ex = (InvalidCastException)e;
                throw new System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
            }
        }
        set {
            this[this.tablePATCD_SUBVENCIONES_RELACIONADA.LG_MINIMISColumn] = value;
        }
    }
    
    /// <summary>
    /// These Is/Set pairs exist only for the five nullable columns; Set writes DBNull, and after
    /// that the matching getter throws until a value is assigned.
    /// </summary>
    public bool IsTX_SOLICITADA_APROBADANull() {
        return this.IsNull(this.tablePATCD_SUBVENCIONES_RELACIONADA.TX_SOLICITADA_APROBADAColumn);
    }
    
    public void SetTX_SOLICITADA_APROBADANull() {
        this[this.tablePATCD_SUBVENCIONES_RELACIONADA.TX_SOLICITADA_APROBADAColumn] = Convert.DBNull;
    }
    
    public bool IsFH_SOLICITADA_APROBADANull() {
        return this.IsNull(this.tablePATCD_SUBVENCIONES_RELACIONADA.FH_SOLICITADA_APROBADAColumn);
    }
    
    public void SetFH_SOLICITADA_APROBADANull() {
        this[this.tablePATCD_SUBVENCIONES_RELACIONADA.FH_SOLICITADA_APROBADAColumn] = Convert.DBNull;
    }
    
    public bool IsTX_OTRA_ADMINISTRACIONNull() {
        return this.IsNull(this.tablePATCD_SUBVENCIONES_RELACIONADA.TX_OTRA_ADMINISTRACIONColumn);
    }
    
    public void SetTX_OTRA_ADMINISTRACIONNull() {
        this[this.tablePATCD_SUBVENCIONES_RELACIONADA.TX_OTRA_ADMINISTRACIONColumn] = Convert.DBNull;
    }
    
    public bool IsNU_IMPORTENull() {
        return this.IsNull(this.tablePATCD_SUBVENCIONES_RELACIONADA.NU_IMPORTEColumn);
    }
    
    public void SetNU_IMPORTENull() {
        this[this.tablePATCD_SUBVENCIONES_RELACIONADA.NU_IMPORTEColumn] = Convert.DBNull;
    }
    
    public bool IsLG_MINIMISNull() {
        return this.IsNull(this.tablePATCD_SUBVENCIONES_RELACIONADA.LG_MINIMISColumn);
    }
    
    public void SetLG_MINIMISNull() {
        this[this.tablePATCD_SUBVENCIONES_RELACIONADA.LG_MINIMISColumn] = Convert.DBNull;
    }
}
    
    /// <summary>
///Row event argument class
///</summary>
[System.Diagnostics.DebuggerStepThrough]
public class PATCD_SUBVENCIONES_RELACIONADARowChangeEvent : System.EventArgs {
    
    private PATCD_SUBVENCIONES_RELACIONADARow eventRow;

    private System.Data.DataRowAction eventAction;
    
    public PATCD_SUBVENCIONES_RELACIONADARowChangeEvent(PATCD_SUBVENCIONES_RELACIONADARow row, System.Data.DataRowAction action) {
        this.eventRow = row;
        this.eventAction = action;
    }
    
    public PATCD_SUBVENCIONES_RELACIONADARow Row {
        get {
            return this.eventRow;
        }
    }
    
    public System.Data.DataRowAction Action {
        get {
            return this.eventAction;
        }
    }
}
}
}
