using System;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using Microsoft.VisualBasic.CompilerServices;
using System.Runtime.CompilerServices;
using System.Runtime.Serialization;
using System.Xml;
using System.Xml.Schema;
namespace BOL {
    [Serializable, DebuggerStepThrough, ToolboxItem(true), DesignerCategory("code")]
    public class dsCriteriosBare : System.Data.DataSet {
        private PATCV_CRITERIOS_BAREMACIONDataTable tablePATCV_CRITERIOS_BAREMACION;
        public dsCriteriosBare() {
            this.InitClass();
            CollectionChangeEventHandler a = new CollectionChangeEventHandler (this.SchemaChanged);
            this.Tables.CollectionChanged += a;
            this.Relations.CollectionChanged += a;
        }
        protected dsCriteriosBare(SerializationInfo info, StreamingContext context) {
            CollectionChangeEventHandler a;
            string xSDSchema = StringType.FromObject(info.GetValue("XmlSchema", typeof(string)));
            if((xSDSchema != null)) {
                DataSet ds = new DataSet();
                XmlTextReader schemaReader = new XmlTextReader(new System.IO.StringReader(xSDSchema));
                schemaReader.XmlResolver = null;
                ds.ReadXmlSchema(schemaReader);
                if((ds.Tables["PATCV_CRITERIOS_BAREMACION"] != null)) {
                    this.Tables.Add(new PATCV_CRITERIOS_BAREMACIONDataTable (ds.Tables["PATCV_CRITERIOS_BAREMACION"]));
                }
                this.DataSetName = ds.DataSetName;
                this.Prefix = ds.Prefix;
                this.Namespace = ds.Namespace;
                this.Locale = ds.Locale;
                this.CaseSensitive = ds.CaseSensitive;
                this.EnforceConstraints = ds.EnforceConstraints;
                this.Merge(ds, false, System.Data.MissingSchemaAction.Add);
                this.InitVars();
            }
            else {
                this.InitClass();
            }
            this.GetSerializationData(info, context);
            a =  new CollectionChangeEventHandler (this.SchemaChanged);
            this.Tables.CollectionChanged += a;
            this.Relations.CollectionChanged += a;
        }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public PATCV_CRITERIOS_BAREMACIONDataTable PATCV_CRITERIOS_BAREMACION {
            get {
                return this.tablePATCV_CRITERIOS_BAREMACION;
            }
        }
        public override System.Data.DataSet Clone() {
            dsCriteriosBare cln = ((dsCriteriosBare)(base.Clone()));
            cln.InitVars();
            return cln;
        }
        protected override bool ShouldSerializeTables() {
            return false;
        }
        protected override bool ShouldSerializeRelations() {
            return false;
        }
        protected override void ReadXmlSerializable(XmlReader reader) {
            this.Reset();
            System.Data.DataSet ds = new System.Data.DataSet();
            ds.ReadXml(reader);
            if((ds.Tables["PATCV_CRITERIOS_BAREMACION"] != null)) {
                this.Tables.Add(new PATCV_CRITERIOS_BAREMACIONDataTable (ds.Tables["PATCV_CRITERIOS_BAREMACION"]));
            }
            this.DataSetName = ds.DataSetName;
            this.Prefix = ds.Prefix;
            this.Namespace = ds.Namespace;
            this.Locale = ds.Locale;
            this.CaseSensitive = ds.CaseSensitive;
            this.EnforceConstraints = ds.EnforceConstraints;
            this.Merge(ds, false, System.Data.MissingSchemaAction.Add);
            this.InitVars();
        }
        protected override XmlSchema GetSchemaSerializable() {
            System.IO.MemoryStream stream = new System.IO.MemoryStream();
            this.WriteXmlSchema(new XmlTextWriter(stream, null));
            stream.Position = 0;
            return XmlSchema.Read(new XmlTextReader(stream), null);
        }
        internal void InitVars() {
            this.tablePATCV_CRITERIOS_BAREMACION = ((PATCV_CRITERIOS_BAREMACIONDataTable)(this.Tables["PATCV_CRITERIOS_BAREMACION"]));
            if((this.tablePATCV_CRITERIOS_BAREMACION != null)) {
                this.tablePATCV_CRITERIOS_BAREMACION.InitVars();
            }
        }
        private void InitClass() {
            this.DataSetName = "dsCriteriosBare";
            this.Prefix = "";
            this.Namespace = "http://tempuri.org/dsCriteriosBare.xsd";
            this.Locale = new System.Globalization.CultureInfo("en-US");
            this.CaseSensitive = false;
            this.EnforceConstraints = true;
            this.tablePATCV_CRITERIOS_BAREMACION = new PATCV_CRITERIOS_BAREMACIONDataTable();
            this.Tables.Add(this.tablePATCV_CRITERIOS_BAREMACION);
        }
        private bool ShouldSerializePATCV_CRITERIOS_BAREMACION() {
            return false;
        }
        private void SchemaChanged(object sender, CollectionChangeEventArgs e) {
            if((e.Action == CollectionChangeAction.Remove)) {
                this.InitVars();
            }
        }
        [DebuggerStepThrough]
        public class PATCV_CRITERIOS_BAREMACIONDataTable : System.Data.DataTable, System.Collections.IEnumerable {
            private PATCV_CRITERIOS_BAREMACIONRowChangeEventHandler PATCV_CRITERIOS_BAREMACIONRowChangedEvent;
            private PATCV_CRITERIOS_BAREMACIONRowChangeEventHandler PATCV_CRITERIOS_BAREMACIONRowChangingEvent;
            private PATCV_CRITERIOS_BAREMACIONRowChangeEventHandler PATCV_CRITERIOS_BAREMACIONRowDeletedEvent;
            private PATCV_CRITERIOS_BAREMACIONRowChangeEventHandler PATCV_CRITERIOS_BAREMACIONRowDeletingEvent;
            private System.Data.DataColumn columnID_SOLICITUD;
            private System.Data.DataColumn columnID_CRITERIO;
            private System.Data.DataColumn columnDS_CRITERIO;
            private System.Data.DataColumn columnLG_CRITERIO;
            private System.Data.DataColumn columnNU_PUNTOS;
            public event PATCV_CRITERIOS_BAREMACIONRowChangeEventHandler PATCV_CRITERIOS_BAREMACIONRowDeleting {
                [MethodImpl(MethodImplOptions.Synchronized)]
                add {
                    this.PATCV_CRITERIOS_BAREMACIONRowDeletingEvent += value;
                }
                [MethodImpl(MethodImplOptions.Synchronized)]
                remove {
                    this.PATCV_CRITERIOS_BAREMACIONRowDeletingEvent -= value;
                }
            }
            public event PATCV_CRITERIOS_BAREMACIONRowChangeEventHandler PATCV_CRITERIOS_BAREMACIONRowChanging {
                [MethodImpl(MethodImplOptions.Synchronized)]
                add {
                    this.PATCV_CRITERIOS_BAREMACIONRowChangingEvent += value;
                }
                [MethodImpl(MethodImplOptions.Synchronized)]
                remove {
                    this.PATCV_CRITERIOS_BAREMACIONRowChangingEvent -= value;
                }
            }
            public event PATCV_CRITERIOS_BAREMACIONRowChangeEventHandler PATCV_CRITERIOS_BAREMACIONRowChanged {
                [MethodImpl(MethodImplOptions.Synchronized)]
                add {
                    this.PATCV_CRITERIOS_BAREMACIONRowChangedEvent += value;
                }
                [MethodImpl(MethodImplOptions.Synchronized)]
                remove {
                    this.PATCV_CRITERIOS_BAREMACIONRowChangedEvent -= value;
                }
            }
            public event PATCV_CRITERIOS_BAREMACIONRowChangeEventHandler PATCV_CRITERIOS_BAREMACIONRowDeleted {
                [MethodImpl(MethodImplOptions.Synchronized)]
                add {
                    this.PATCV_CRITERIOS_BAREMACIONRowDeletedEvent += value;
                }
                [MethodImpl(MethodImplOptions.Synchronized)]
                remove {
                    this.PATCV_CRITERIOS_BAREMACIONRowDeletedEvent -= value;
                }
            }
            internal PATCV_CRITERIOS_BAREMACIONDataTable() : 
                    base("PATCV_CRITERIOS_BAREMACION") {
                this.InitClass();
            }
            internal PATCV_CRITERIOS_BAREMACIONDataTable(System.Data.DataTable table) : 
                    base(table.TableName) {
                if((table.CaseSensitive != table.DataSet.CaseSensitive)) {
                    this.CaseSensitive = table.CaseSensitive;
                }
                if((StringType.StrCmp(table.Locale.ToString(), table.DataSet.Locale.ToString(), false) != 0)) {
                    this.Locale = table.Locale;
                }
                if((StringType.StrCmp(table.Namespace, table.DataSet.Namespace, false) != 0)) {
                    this.Namespace = table.Namespace;
                }
                this.Prefix = table.Prefix;
                this.MinimumCapacity = table.MinimumCapacity;
                this.DisplayExpression = table.DisplayExpression;
            }
            [Browsable(false)]
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            internal System.Data.DataColumn ID_SOLICITUDColumn {
                get {
                    return this.columnID_SOLICITUD;
                }
            }
            internal System.Data.DataColumn ID_CRITERIOColumn {
                get {
                    return this.columnID_CRITERIO;
                }
            }
            internal System.Data.DataColumn DS_CRITERIOColumn {
                get {
                    return this.columnDS_CRITERIO;
                }
            }
            internal System.Data.DataColumn LG_CRITERIOColumn {
                get {
                    return this.columnLG_CRITERIO;
                }
            }
            internal System.Data.DataColumn NU_PUNTOSColumn {
                get {
                    return this.columnNU_PUNTOS;
                }
            }
            public PATCV_CRITERIOS_BAREMACIONRow this[int index] {
                get {
                    return ((PATCV_CRITERIOS_BAREMACIONRow)(this.Rows[index]));
                }
            }
            public void AddPATCV_CRITERIOS_BAREMACIONRow(PATCV_CRITERIOS_BAREMACIONRow row) {
                this.Rows.Add(row);
            }
            public PATCV_CRITERIOS_BAREMACIONRow AddPATCV_CRITERIOS_BAREMACIONRow(long ID_SOLICITUD, long ID_CRITERIO, string DS_CRITERIO, int LG_CRITERIO, double NU_PUNTOS) {
                PATCV_CRITERIOS_BAREMACIONRow rowPATCV_CRITERIOS_BAREMACIONRow = ((PATCV_CRITERIOS_BAREMACIONRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        ID_SOLICITUD,
                        ID_CRITERIO,
                        DS_CRITERIO,
                        LG_CRITERIO,
                        NU_PUNTOS};
                rowPATCV_CRITERIOS_BAREMACIONRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowPATCV_CRITERIOS_BAREMACIONRow);
                return rowPATCV_CRITERIOS_BAREMACIONRow;
            }
            public System.Collections.IEnumerator GetEnumerator() {
                return this.Rows.GetEnumerator();
            }
            public override System.Data.DataTable Clone() {
                PATCV_CRITERIOS_BAREMACIONDataTable cln = ((PATCV_CRITERIOS_BAREMACIONDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            protected override System.Data.DataTable CreateInstance() {
                return new PATCV_CRITERIOS_BAREMACIONDataTable();
            }
            internal void InitVars() {
                this.columnID_SOLICITUD = base.Columns["ID_SOLICITUD"];
                this.columnID_CRITERIO = base.Columns["ID_CRITERIO"];
                this.columnDS_CRITERIO = base.Columns["DS_CRITERIO"];
                this.columnLG_CRITERIO = base.Columns["LG_CRITERIO"];
                this.columnNU_PUNTOS = base.Columns["NU_PUNTOS"];
            }
            private void InitClass() {
                this.columnID_SOLICITUD = new System.Data.DataColumn("ID_SOLICITUD", typeof(long), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnID_SOLICITUD);
                this.columnID_CRITERIO = new System.Data.DataColumn("ID_CRITERIO", typeof(long), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnID_CRITERIO);
                this.columnDS_CRITERIO = new System.Data.DataColumn("DS_CRITERIO", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnDS_CRITERIO);
                this.columnLG_CRITERIO = new System.Data.DataColumn("LG_CRITERIO", typeof(int), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnLG_CRITERIO);
                this.columnNU_PUNTOS = new System.Data.DataColumn("NU_PUNTOS", typeof(double), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnNU_PUNTOS);
            }
            public PATCV_CRITERIOS_BAREMACIONRow NewPATCV_CRITERIOS_BAREMACIONRow() {
                return ((PATCV_CRITERIOS_BAREMACIONRow)(this.NewRow()));
            }
            protected override System.Data.DataRow NewRowFromBuilder(System.Data.DataRowBuilder builder) {
                return new PATCV_CRITERIOS_BAREMACIONRow(builder);
            }
            protected override System.Type GetRowType() {
                return typeof(PATCV_CRITERIOS_BAREMACIONRow);
            }
            protected override void OnRowChanged(System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.PATCV_CRITERIOS_BAREMACIONRowChangedEvent != null)) {
                    this.PATCV_CRITERIOS_BAREMACIONRowChangedEvent(this, new PATCV_CRITERIOS_BAREMACIONRowChangeEvent(((PATCV_CRITERIOS_BAREMACIONRow)(e.Row)), e.Action));
                }
            }
            protected override void OnRowChanging(System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.PATCV_CRITERIOS_BAREMACIONRowChangingEvent != null)) {
                    this.PATCV_CRITERIOS_BAREMACIONRowChangingEvent(this, new PATCV_CRITERIOS_BAREMACIONRowChangeEvent(((PATCV_CRITERIOS_BAREMACIONRow)(e.Row)), e.Action));
                }
            }
            protected override void OnRowDeleted(System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.PATCV_CRITERIOS_BAREMACIONRowDeletedEvent != null)) {
                    this.PATCV_CRITERIOS_BAREMACIONRowDeletedEvent(this, new PATCV_CRITERIOS_BAREMACIONRowChangeEvent(((PATCV_CRITERIOS_BAREMACIONRow)(e.Row)), e.Action));
                }
            }
            protected override void OnRowDeleting(System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.PATCV_CRITERIOS_BAREMACIONRowDeletingEvent != null)) {
                    this.PATCV_CRITERIOS_BAREMACIONRowDeletingEvent(this, new PATCV_CRITERIOS_BAREMACIONRowChangeEvent(((PATCV_CRITERIOS_BAREMACIONRow)(e.Row)), e.Action));
                }
            }
            public void RemovePATCV_CRITERIOS_BAREMACIONRow(PATCV_CRITERIOS_BAREMACIONRow row) {
                this.Rows.Remove(row);
            }
        }
        [DebuggerStepThrough]
        public class PATCV_CRITERIOS_BAREMACIONRow : System.Data.DataRow {
            private PATCV_CRITERIOS_BAREMACIONDataTable tablePATCV_CRITERIOS_BAREMACION;
            internal PATCV_CRITERIOS_BAREMACIONRow(System.Data.DataRowBuilder rb) : base(rb) {
                this.tablePATCV_CRITERIOS_BAREMACION = ((PATCV_CRITERIOS_BAREMACIONDataTable)(this.Table));
            }
            public long ID_SOLICITUD {
                get {
                    try {
                        return LongType.FromObject(this[this.tablePATCV_CRITERIOS_BAREMACION.ID_SOLICITUDColumn]);
                    }
                    catch (InvalidCastException e) {
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                    
                }
                set {
                    this[this.tablePATCV_CRITERIOS_BAREMACION.ID_SOLICITUDColumn] = value;
                }
            }
            public long ID_CRITERIO {
                get {
                    try {
                        return LongType.FromObject(this[this.tablePATCV_CRITERIOS_BAREMACION.ID_CRITERIOColumn]);
                    }
                    catch (InvalidCastException e) {
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                    
                }
                set {
                    this[this.tablePATCV_CRITERIOS_BAREMACION.ID_CRITERIOColumn] = value;
                }
            }
            public string DS_CRITERIO {
                get {
                    try {
                        return StringType.FromObject(this[this.tablePATCV_CRITERIOS_BAREMACION.DS_CRITERIOColumn]);
                    }
                    catch (InvalidCastException e) {
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                    
                }
                set {
                    this[this.tablePATCV_CRITERIOS_BAREMACION.DS_CRITERIOColumn] = value;
                }
            }
            public int LG_CRITERIO {
                get {
                    try {
                        return IntegerType.FromObject(this[this.tablePATCV_CRITERIOS_BAREMACION.LG_CRITERIOColumn]);
                    }
                    catch (InvalidCastException e) {
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                    
                }
                set {
                    this[this.tablePATCV_CRITERIOS_BAREMACION.LG_CRITERIOColumn] = value;
                }
            }
            public double NU_PUNTOS {
                get {
                    try {
                        return DoubleType.FromObject(this[this.tablePATCV_CRITERIOS_BAREMACION.NU_PUNTOSColumn]);
                    }
                    catch (InvalidCastException e) {
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                    
                }
                set {
                    this[this.tablePATCV_CRITERIOS_BAREMACION.NU_PUNTOSColumn] = value;
                }
            }
            public bool IsID_SOLICITUDNull() {
                return this.IsNull(this.tablePATCV_CRITERIOS_BAREMACION.ID_SOLICITUDColumn);
            }
            public void SetID_SOLICITUDNull() {
                this[this.tablePATCV_CRITERIOS_BAREMACION.ID_SOLICITUDColumn] = System.Convert.DBNull;
            }
            public bool IsID_CRITERIONull() {
                return this.IsNull(this.tablePATCV_CRITERIOS_BAREMACION.ID_CRITERIOColumn);
            }
            public void SetID_CRITERIONull() {
                this[this.tablePATCV_CRITERIOS_BAREMACION.ID_CRITERIOColumn] = System.Convert.DBNull;
            }
            public bool IsDS_CRITERIONull() {
                return this.IsNull(this.tablePATCV_CRITERIOS_BAREMACION.DS_CRITERIOColumn);
            }
            public void SetDS_CRITERIONull() {
                this[this.tablePATCV_CRITERIOS_BAREMACION.DS_CRITERIOColumn] = System.Convert.DBNull;
            }
            public bool IsLG_CRITERIONull() {
                return this.IsNull(this.tablePATCV_CRITERIOS_BAREMACION.LG_CRITERIOColumn);
            }
            public void SetLG_CRITERIONull() {
                this[this.tablePATCV_CRITERIOS_BAREMACION.LG_CRITERIOColumn] = System.Convert.DBNull;
            }
            public bool IsNU_PUNTOSNull() {
                return this.IsNull(this.tablePATCV_CRITERIOS_BAREMACION.NU_PUNTOSColumn);
            }
            public void SetNU_PUNTOSNull() {
                this[this.tablePATCV_CRITERIOS_BAREMACION.NU_PUNTOSColumn] = System.Convert.DBNull;
            }
        }
        [DebuggerStepThrough]
        public class PATCV_CRITERIOS_BAREMACIONRowChangeEvent : System.EventArgs {
            private PATCV_CRITERIOS_BAREMACIONRow eventRow;
            private System.Data.DataRowAction eventAction;
            public PATCV_CRITERIOS_BAREMACIONRowChangeEvent(PATCV_CRITERIOS_BAREMACIONRow row, System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            public PATCV_CRITERIOS_BAREMACIONRow Row {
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
        public delegate void PATCV_CRITERIOS_BAREMACIONRowChangeEventHandler(object sender, PATCV_CRITERIOS_BAREMACIONRowChangeEvent e);
    }
}
