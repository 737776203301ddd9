#pragma warning disable 1591

namespace BOL {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    public class dsInfoRLT : global::System.Data.DataSet {
        
        private PATCD_INFORMACION_RLTDataTable tablePATCD_INFORMACION_RLT;

        public dsInfoRLT() {
            this.InitClass();
            global::System.ComponentModel.CollectionChangeEventHandler schemaChangedHandler1 = new global::System.ComponentModel.CollectionChangeEventHandler(this.SchemaChanged);
            this.Tables.CollectionChanged += schemaChangedHandler1;
            this.Relations.CollectionChanged += schemaChangedHandler1;
        }

        protected dsInfoRLT(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) {
            string strSchema = ((string)(info.GetValue("XmlSchema", typeof(string))));
            if ((strSchema != null)) {
                global::System.Data.DataSet ds = new global::System.Data.DataSet();
                ds.ReadXmlSchema(new global::System.Xml.XmlTextReader(new global::System.IO.StringReader(strSchema)));
                if ((ds.Tables["PATCD_INFORMACION_RLT"] != null)) {
                    this.Tables.Add(new PATCD_INFORMACION_RLTDataTable(ds.Tables["PATCD_INFORMACION_RLT"]));
                }
                this.DataSetName = ds.DataSetName;
                this.Prefix = ds.Prefix;
                this.Namespace = ds.Namespace;
                this.Locale = ds.Locale;
                this.CaseSensitive = ds.CaseSensitive;
                this.EnforceConstraints = ds.EnforceConstraints;
                this.Merge(ds, false, global::System.Data.MissingSchemaAction.Add);
                this.InitVars();
            }
            else {
                this.InitClass();
            }
            this.GetSerializationData(info, context);
            global::System.ComponentModel.CollectionChangeEventHandler schemaChangedHandler1 = new global::System.ComponentModel.CollectionChangeEventHandler(this.SchemaChanged);
            this.Tables.CollectionChanged += schemaChangedHandler1;
            this.Relations.CollectionChanged += schemaChangedHandler1;
        }
        
        [global::System.ComponentModel.Browsable(false)]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        public PATCD_INFORMACION_RLTDataTable PATCD_INFORMACION_RLT {
            get {
                return this.tablePATCD_INFORMACION_RLT;
            }
        }
        
        public override global::System.Data.DataSet Clone() {
            dsInfoRLT cln = ((dsInfoRLT)(base.Clone()));
            cln.InitVars();
            return cln;
        }
        
        protected override bool ShouldSerializeTables() {
            return false;
        }
        
        protected override bool ShouldSerializeRelations() {
            return false;
        }
        
        protected override void ReadXmlSerializable(global::System.Xml.XmlReader reader) {
            this.Reset();
            global::System.Data.DataSet ds = new global::System.Data.DataSet();
            ds.ReadXml(reader);
            if ((ds.Tables["PATCD_INFORMACION_RLT"] != null)) {
                this.Tables.Add(new PATCD_INFORMACION_RLTDataTable(ds.Tables["PATCD_INFORMACION_RLT"]));
            }
            this.DataSetName = ds.DataSetName;
            this.Prefix = ds.Prefix;
            this.Namespace = ds.Namespace;
            this.Locale = ds.Locale;
            this.CaseSensitive = ds.CaseSensitive;
            this.EnforceConstraints = ds.EnforceConstraints;
            this.Merge(ds, false, global::System.Data.MissingSchemaAction.Add);
            this.InitVars();
        }
        
        protected override global::System.Xml.Schema.XmlSchema GetSchemaSerializable() {
            global::System.IO.MemoryStream stream = new global::System.IO.MemoryStream();
            this.WriteXmlSchema(new global::System.Xml.XmlTextWriter(stream, null));
            stream.Position = 0;
            return global::System.Xml.Schema.XmlSchema.Read(new global::System.Xml.XmlTextReader(stream), null);
        }
        
        internal void InitVars() {
            this.tablePATCD_INFORMACION_RLT = ((PATCD_INFORMACION_RLTDataTable)(this.Tables["PATCD_INFORMACION_RLT"]));
            if ((this.tablePATCD_INFORMACION_RLT != null)) {
                this.tablePATCD_INFORMACION_RLT.InitVars();
            }
        }
        
        private void InitClass() {
            this.DataSetName = "dsInfoRLT";
            this.Prefix = "";
            this.Namespace = "http://tempuri.org/dsInfoRLT.xsd";
            this.Locale = new global::System.Globalization.CultureInfo("en-US");
            this.CaseSensitive = false;
            this.EnforceConstraints = true;
            this.tablePATCD_INFORMACION_RLT = new PATCD_INFORMACION_RLTDataTable();
            this.Tables.Add(this.tablePATCD_INFORMACION_RLT);
        }
        
        private bool ShouldSerializePATCD_INFORMACION_RLT() {
            return false;
        }

        private void SchemaChanged(object sender, global::System.ComponentModel.CollectionChangeEventArgs e) {
            if ((e.Action == global::System.ComponentModel.CollectionChangeAction.Remove)) {
                this.InitVars();
            }
        }
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        [global::System.Diagnostics.DebuggerStepThroughAttribute()]
        public class PATCD_INFORMACION_RLTDataTable : global::System.Data.DataTable, global::System.Collections.IEnumerable {
            
            private global::System.Data.DataColumn columnID_SOLICITUD;
            
            private global::System.Data.DataColumn columnTX_NOMBRE_RLT;
            
            private global::System.Data.DataColumn columnTX_APELLIDO1_RLT;
            
            private global::System.Data.DataColumn columnTX_APELLIDO2_RLT;
            
            private global::System.Data.DataColumn columnTX_LUGAR_FIRMA;
            
            private global::System.Data.DataColumn columnFH_FIRMA;
            
            public event PATCD_INFORMACION_RLTRowChangeEventHandler PATCD_INFORMACION_RLTRowChanged;
            
            public event PATCD_INFORMACION_RLTRowChangeEventHandler PATCD_INFORMACION_RLTRowChanging;
            
            public event PATCD_INFORMACION_RLTRowChangeEventHandler PATCD_INFORMACION_RLTRowDeleted;
            
            public event PATCD_INFORMACION_RLTRowChangeEventHandler PATCD_INFORMACION_RLTRowDeleting;
            
            internal PATCD_INFORMACION_RLTDataTable() : 
                    base("PATCD_INFORMACION_RLT") {
                this.InitClass();
            }
            
            internal PATCD_INFORMACION_RLTDataTable(global::System.Data.DataTable table) : 
                    base(table.TableName) {
                if ((table.CaseSensitive != table.DataSet.CaseSensitive)) {
                    this.CaseSensitive = table.CaseSensitive;
                }
                if ((global::Microsoft.VisualBasic.CompilerServices.StringType.StrCmp(table.Locale.ToString(), table.DataSet.Locale.ToString(), false) != 0)) {
                    this.Locale = table.Locale;
                }
                if ((global::Microsoft.VisualBasic.CompilerServices.StringType.StrCmp(table.Namespace, table.DataSet.Namespace, false) != 0)) {
                    this.Namespace = table.Namespace;
                }
                this.Prefix = table.Prefix;
                this.MinimumCapacity = table.MinimumCapacity;
                this.DisplayExpression = table.DisplayExpression;
            }
            
            [global::System.ComponentModel.Browsable(false)]
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            internal global::System.Data.DataColumn ID_SOLICITUDColumn {
                get {
                    return this.columnID_SOLICITUD;
                }
            }
            
            internal global::System.Data.DataColumn TX_NOMBRE_RLTColumn {
                get {
                    return this.columnTX_NOMBRE_RLT;
                }
            }
            
            internal global::System.Data.DataColumn TX_APELLIDO1_RLTColumn {
                get {
                    return this.columnTX_APELLIDO1_RLT;
                }
            }
            
            internal global::System.Data.DataColumn TX_APELLIDO2_RLTColumn {
                get {
                    return this.columnTX_APELLIDO2_RLT;
                }
            }
            
            internal global::System.Data.DataColumn TX_LUGAR_FIRMAColumn {
                get {
                    return this.columnTX_LUGAR_FIRMA;
                }
            }
            
            internal global::System.Data.DataColumn FH_FIRMAColumn {
                get {
                    return this.columnFH_FIRMA;
                }
            }
            
            public PATCD_INFORMACION_RLTRow this[int index] {
                get {
                    return ((PATCD_INFORMACION_RLTRow)(this.Rows[index]));
                }
            }
            
            public void AddPATCD_INFORMACION_RLTRow(PATCD_INFORMACION_RLTRow row) {
                this.Rows.Add(row);
            }
            
            public PATCD_INFORMACION_RLTRow AddPATCD_INFORMACION_RLTRow(int ID_SOLICITUD, string TX_NOMBRE_RLT, string TX_APELLIDO1_RLT, string TX_APELLIDO2_RLT, string TX_LUGAR_FIRMA, System.DateTime FH_FIRMA) {
                PATCD_INFORMACION_RLTRow rowPATCD_INFORMACION_RLTRow = ((PATCD_INFORMACION_RLTRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        ID_SOLICITUD,
                        TX_NOMBRE_RLT,
                        TX_APELLIDO1_RLT,
                        TX_APELLIDO2_RLT,
                        TX_LUGAR_FIRMA,
                        FH_FIRMA};
                rowPATCD_INFORMACION_RLTRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowPATCD_INFORMACION_RLTRow);
                return rowPATCD_INFORMACION_RLTRow;
            }
            
            public PATCD_INFORMACION_RLTRow FindByID_SOLICITUD(int ID_SOLICITUD) {
                return ((PATCD_INFORMACION_RLTRow)(this.Rows.Find(new object[] {
                            ID_SOLICITUD})));
            }
            
            public System.Collections.IEnumerator GetEnumerator() {
                return this.Rows.GetEnumerator();
            }
            
            public override global::System.Data.DataTable Clone() {
                PATCD_INFORMACION_RLTDataTable cln = ((PATCD_INFORMACION_RLTDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            
            protected override global::System.Data.DataTable CreateInstance() {
                return new PATCD_INFORMACION_RLTDataTable();
            }
            
            internal void InitVars() {
                this.columnID_SOLICITUD = base.Columns["ID_SOLICITUD"];
                this.columnTX_NOMBRE_RLT = base.Columns["TX_NOMBRE_RLT"];
                this.columnTX_APELLIDO1_RLT = base.Columns["TX_APELLIDO1_RLT"];
                this.columnTX_APELLIDO2_RLT = base.Columns["TX_APELLIDO2_RLT"];
                this.columnTX_LUGAR_FIRMA = base.Columns["TX_LUGAR_FIRMA"];
                this.columnFH_FIRMA = base.Columns["FH_FIRMA"];
            }
            
            private void InitClass() {
                this.columnID_SOLICITUD = new global::System.Data.DataColumn("ID_SOLICITUD", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnID_SOLICITUD);
                this.columnTX_NOMBRE_RLT = new global::System.Data.DataColumn("TX_NOMBRE_RLT", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_NOMBRE_RLT);
                this.columnTX_APELLIDO1_RLT = new global::System.Data.DataColumn("TX_APELLIDO1_RLT", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_APELLIDO1_RLT);
                this.columnTX_APELLIDO2_RLT = new global::System.Data.DataColumn("TX_APELLIDO2_RLT", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_APELLIDO2_RLT);
                this.columnTX_LUGAR_FIRMA = new global::System.Data.DataColumn("TX_LUGAR_FIRMA", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_LUGAR_FIRMA);
                this.columnFH_FIRMA = new global::System.Data.DataColumn("FH_FIRMA", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnFH_FIRMA);
                this.Constraints.Add(new global::System.Data.UniqueConstraint("dsInfoRLTKey1", new global::System.Data.DataColumn[] {
                                this.columnID_SOLICITUD}, true));
                this.columnID_SOLICITUD.AllowDBNull = false;
                this.columnID_SOLICITUD.Unique = true;
            }
            
            public PATCD_INFORMACION_RLTRow NewPATCD_INFORMACION_RLTRow() {
                return ((PATCD_INFORMACION_RLTRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new PATCD_INFORMACION_RLTRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(PATCD_INFORMACION_RLTRow);
            }
            
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.PATCD_INFORMACION_RLTRowChanged != null)) {
                    this.PATCD_INFORMACION_RLTRowChanged(this, new PATCD_INFORMACION_RLTRowChangeEvent(((PATCD_INFORMACION_RLTRow)(e.Row)), e.Action));
                }
            }
            
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.PATCD_INFORMACION_RLTRowChanging != null)) {
                    this.PATCD_INFORMACION_RLTRowChanging(this, new PATCD_INFORMACION_RLTRowChangeEvent(((PATCD_INFORMACION_RLTRow)(e.Row)), e.Action));
                }
            }
            
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.PATCD_INFORMACION_RLTRowDeleted != null)) {
                    this.PATCD_INFORMACION_RLTRowDeleted(this, new PATCD_INFORMACION_RLTRowChangeEvent(((PATCD_INFORMACION_RLTRow)(e.Row)), e.Action));
                }
            }
            
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.PATCD_INFORMACION_RLTRowDeleting != null)) {
                    this.PATCD_INFORMACION_RLTRowDeleting(this, new PATCD_INFORMACION_RLTRowChangeEvent(((PATCD_INFORMACION_RLTRow)(e.Row)), e.Action));
                }
            }
            
            public void RemovePATCD_INFORMACION_RLTRow(PATCD_INFORMACION_RLTRow row) {
                this.Rows.Remove(row);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.Diagnostics.DebuggerStepThroughAttribute()]
        public class PATCD_INFORMACION_RLTRow : global::System.Data.DataRow {
            
            private PATCD_INFORMACION_RLTDataTable tablePATCD_INFORMACION_RLT;
            
            internal PATCD_INFORMACION_RLTRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tablePATCD_INFORMACION_RLT = ((PATCD_INFORMACION_RLTDataTable)(this.Table));
            }
            
            public int ID_SOLICITUD {
                get {
                    return ((int)(this[this.tablePATCD_INFORMACION_RLT.ID_SOLICITUDColumn]));
                }
                set {
                    this[this.tablePATCD_INFORMACION_RLT.ID_SOLICITUDColumn] = value;
                }
            }
            
            public string TX_NOMBRE_RLT {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_INFORMACION_RLT.TX_NOMBRE_RLTColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_INFORMACION_RLT.TX_NOMBRE_RLTColumn] = value;
                }
            }
            
            public string TX_APELLIDO1_RLT {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_INFORMACION_RLT.TX_APELLIDO1_RLTColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_INFORMACION_RLT.TX_APELLIDO1_RLTColumn] = value;
                }
            }
            
            public string TX_APELLIDO2_RLT {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_INFORMACION_RLT.TX_APELLIDO2_RLTColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_INFORMACION_RLT.TX_APELLIDO2_RLTColumn] = value;
                }
            }
            
            public string TX_LUGAR_FIRMA {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_INFORMACION_RLT.TX_LUGAR_FIRMAColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_INFORMACION_RLT.TX_LUGAR_FIRMAColumn] = value;
                }
            }
            
            public System.DateTime FH_FIRMA {
                get {
                    try {
                        return ((global::System.DateTime)(this[this.tablePATCD_INFORMACION_RLT.FH_FIRMAColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_INFORMACION_RLT.FH_FIRMAColumn] = value;
                }
            }
            
            public bool IsTX_NOMBRE_RLTNull() {
                return this.IsNull(this.tablePATCD_INFORMACION_RLT.TX_NOMBRE_RLTColumn);
            }
            
            public void SetTX_NOMBRE_RLTNull() {
                this[this.tablePATCD_INFORMACION_RLT.TX_NOMBRE_RLTColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_APELLIDO1_RLTNull() {
                return this.IsNull(this.tablePATCD_INFORMACION_RLT.TX_APELLIDO1_RLTColumn);
            }
            
            public void SetTX_APELLIDO1_RLTNull() {
                this[this.tablePATCD_INFORMACION_RLT.TX_APELLIDO1_RLTColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_APELLIDO2_RLTNull() {
                return this.IsNull(this.tablePATCD_INFORMACION_RLT.TX_APELLIDO2_RLTColumn);
            }
            
            public void SetTX_APELLIDO2_RLTNull() {
                this[this.tablePATCD_INFORMACION_RLT.TX_APELLIDO2_RLTColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_LUGAR_FIRMANull() {
                return this.IsNull(this.tablePATCD_INFORMACION_RLT.TX_LUGAR_FIRMAColumn);
            }
            
            public void SetTX_LUGAR_FIRMANull() {
                this[this.tablePATCD_INFORMACION_RLT.TX_LUGAR_FIRMAColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsFH_FIRMANull() {
                return this.IsNull(this.tablePATCD_INFORMACION_RLT.FH_FIRMAColumn);
            }
            
            public void SetFH_FIRMANull() {
                this[this.tablePATCD_INFORMACION_RLT.FH_FIRMAColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Row event argument class
        ///</summary>
        [global::System.Diagnostics.DebuggerStepThroughAttribute()]
        public class PATCD_INFORMACION_RLTRowChangeEvent : global::System.EventArgs {
            
            private PATCD_INFORMACION_RLTRow eventRow;

            private global::System.Data.DataRowAction eventAction;
            
            public PATCD_INFORMACION_RLTRowChangeEvent(PATCD_INFORMACION_RLTRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            public PATCD_INFORMACION_RLTRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        public delegate void PATCD_INFORMACION_RLTRowChangeEventHandler(object sender, PATCD_INFORMACION_RLTRowChangeEvent e);
    }
}

#pragma warning restore 1591
