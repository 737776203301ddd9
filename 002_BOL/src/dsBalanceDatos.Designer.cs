#pragma warning disable 1591

namespace BOL {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    [global::System.Serializable()]
    [global::System.Diagnostics.DebuggerStepThrough()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    public class dsBalanceDatos : global::System.Data.DataSet {
        
        private PATCR_BALANCES_CUENTADataTable tablePATCR_BALANCES_CUENTA;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public dsBalanceDatos() {
            this.InitClass();
            global::System.ComponentModel.CollectionChangeEventHandler schemaChangedHandler = new global::System.ComponentModel.CollectionChangeEventHandler(this.SchemaChanged);
            this.Tables.CollectionChanged += schemaChangedHandler;
            this.Relations.CollectionChanged += schemaChangedHandler;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected dsBalanceDatos(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) {
            string strSchema = ((string)(info.GetValue("XmlSchema", typeof(string))));
            if ((strSchema != null)) {
                global::System.Data.DataSet ds = new global::System.Data.DataSet();
                global::System.Xml.XmlTextReader schemaReader = new global::System.Xml.XmlTextReader(new global::System.IO.StringReader(strSchema));
                schemaReader.XmlResolver = null;
                ds.ReadXmlSchema(schemaReader);
                if ((ds.Tables["PATCR_BALANCES_CUENTA"] != null)) {
                    this.Tables.Add(new PATCR_BALANCES_CUENTADataTable(ds.Tables["PATCR_BALANCES_CUENTA"]));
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
            global::System.ComponentModel.CollectionChangeEventHandler schemaChangedHandler = new global::System.ComponentModel.CollectionChangeEventHandler(this.SchemaChanged);
            this.Tables.CollectionChanged += schemaChangedHandler;
            this.Relations.CollectionChanged += schemaChangedHandler;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.Browsable(false)]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        public PATCR_BALANCES_CUENTADataTable PATCR_BALANCES_CUENTA {
            get {
                return this.tablePATCR_BALANCES_CUENTA;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override global::System.Data.DataSet Clone() {
            dsBalanceDatos cln = ((dsBalanceDatos)(base.Clone()));
            cln.InitVars();
            return cln;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override bool ShouldSerializeTables() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override bool ShouldSerializeRelations() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void ReadXmlSerializable(global::System.Xml.XmlReader reader) {
            this.Reset();
            global::System.Data.DataSet ds = new global::System.Data.DataSet();
            ds.ReadXml(reader);
            if ((ds.Tables["PATCR_BALANCES_CUENTA"] != null)) {
                this.Tables.Add(new PATCR_BALANCES_CUENTADataTable(ds.Tables["PATCR_BALANCES_CUENTA"]));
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
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override global::System.Xml.Schema.XmlSchema GetSchemaSerializable() {
            global::System.IO.MemoryStream stream = new global::System.IO.MemoryStream();
            this.WriteXmlSchema(new global::System.Xml.XmlTextWriter(stream, null));
            stream.Position = 0;
            return global::System.Xml.Schema.XmlSchema.Read(new global::System.Xml.XmlTextReader(stream), null);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        internal void InitVars() {
            this.tablePATCR_BALANCES_CUENTA = ((PATCR_BALANCES_CUENTADataTable)(this.Tables["PATCR_BALANCES_CUENTA"]));
            if ((this.tablePATCR_BALANCES_CUENTA != null)) {
                this.tablePATCR_BALANCES_CUENTA.InitVars();
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void InitClass() {
            this.DataSetName = "dsBalanceDatos";
            this.Prefix = "";
            this.Namespace = "http://tempuri.org/dsBalanceDatos.xsd";
            this.Locale = new global::System.Globalization.CultureInfo("en-US");
            this.CaseSensitive = false;
            this.EnforceConstraints = true;
            this.tablePATCR_BALANCES_CUENTA = new PATCR_BALANCES_CUENTADataTable();
            this.Tables.Add(this.tablePATCR_BALANCES_CUENTA);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializePATCR_BALANCES_CUENTA() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void SchemaChanged(object sender, global::System.ComponentModel.CollectionChangeEventArgs e) {
            if ((e.Action == global::System.ComponentModel.CollectionChangeAction.Remove)) {
                this.InitVars();
            }
        }
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        [global::System.Diagnostics.DebuggerStepThrough()]
        public class PATCR_BALANCES_CUENTADataTable : global::System.Data.DataTable, global::System.Collections.IEnumerable {
            
            private global::System.Data.DataColumn columnID_SOLICITUD;
            
            private global::System.Data.DataColumn columnCD_MODELO;
            
            private global::System.Data.DataColumn columnCD_PLANTILLA;
            
            private global::System.Data.DataColumn columnCD_EPIGRAFE;
            
            private global::System.Data.DataColumn columnLG_ACTIVO;
            
            private global::System.Data.DataColumn columnNU_AGNO_3A;
            
            private global::System.Data.DataColumn columnNU_AGNO_2A;
            
            private global::System.Data.DataColumn columnNU_AGNO_1A;
            
            private global::System.Data.DataColumn columnNU_AGNO_1D;
            
            private global::System.Data.DataColumn columnNU_AGNO_2D;
            
            private global::System.Data.DataColumn columnNU_AGNO_3D;
            
            private global::System.Data.DataColumn columnNU_AGNO_4D;
            
            private global::System.Data.DataColumn columnNU_AGNO_5D;
            
            public event PATCR_BALANCES_CUENTARowChangeEventHandler PATCR_BALANCES_CUENTARowChanged;

            public event PATCR_BALANCES_CUENTARowChangeEventHandler PATCR_BALANCES_CUENTARowChanging;

            public event PATCR_BALANCES_CUENTARowChangeEventHandler PATCR_BALANCES_CUENTARowDeleted;

            public event PATCR_BALANCES_CUENTARowChangeEventHandler PATCR_BALANCES_CUENTARowDeleting;

            internal PATCR_BALANCES_CUENTADataTable() : 
                    base("PATCR_BALANCES_CUENTA") {
                this.InitClass();
            }
            
            internal PATCR_BALANCES_CUENTADataTable(global::System.Data.DataTable table) : 
                    base(table.TableName) {
                if ((table.CaseSensitive != table.DataSet.CaseSensitive)) {
                    this.CaseSensitive = table.CaseSensitive;
                }
                if ((global::Microsoft.VisualBasic.CompilerServices.Operators.CompareString(table.Locale.ToString(), table.DataSet.Locale.ToString(), false) != 0)) {
                    this.Locale = table.Locale;
                }
                if ((global::Microsoft.VisualBasic.CompilerServices.Operators.CompareString(table.Namespace, table.DataSet.Namespace, false) != 0)) {
                    this.Namespace = table.Namespace;
                }
                this.Prefix = table.Prefix;
                this.MinimumCapacity = table.MinimumCapacity;
                this.DisplayExpression = table.DisplayExpression;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.ComponentModel.Browsable(false)]
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal global::System.Data.DataColumn ID_SOLICITUDColumn {
                get {
                    return this.columnID_SOLICITUD;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal global::System.Data.DataColumn CD_MODELOColumn {
                get {
                    return this.columnCD_MODELO;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal global::System.Data.DataColumn CD_PLANTILLAColumn {
                get {
                    return this.columnCD_PLANTILLA;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal global::System.Data.DataColumn CD_EPIGRAFEColumn {
                get {
                    return this.columnCD_EPIGRAFE;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal global::System.Data.DataColumn LG_ACTIVOColumn {
                get {
                    return this.columnLG_ACTIVO;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal global::System.Data.DataColumn NU_AGNO_3AColumn {
                get {
                    return this.columnNU_AGNO_3A;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal global::System.Data.DataColumn NU_AGNO_2AColumn {
                get {
                    return this.columnNU_AGNO_2A;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal global::System.Data.DataColumn NU_AGNO_1AColumn {
                get {
                    return this.columnNU_AGNO_1A;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal global::System.Data.DataColumn NU_AGNO_1DColumn {
                get {
                    return this.columnNU_AGNO_1D;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal global::System.Data.DataColumn NU_AGNO_2DColumn {
                get {
                    return this.columnNU_AGNO_2D;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal global::System.Data.DataColumn NU_AGNO_3DColumn {
                get {
                    return this.columnNU_AGNO_3D;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal global::System.Data.DataColumn NU_AGNO_4DColumn {
                get {
                    return this.columnNU_AGNO_4D;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal global::System.Data.DataColumn NU_AGNO_5DColumn {
                get {
                    return this.columnNU_AGNO_5D;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public PATCR_BALANCES_CUENTARow this[int index] {
                get {
                    return ((PATCR_BALANCES_CUENTARow)(this.Rows[index]));
                }
            }
            
            public void AddPATCR_BALANCES_CUENTARow(PATCR_BALANCES_CUENTARow row) {
                this.Rows.Add(row);
            }
            
            public PATCR_BALANCES_CUENTARow AddPATCR_BALANCES_CUENTARow(int ID_SOLICITUD, string CD_MODELO, short CD_PLANTILLA, string CD_EPIGRAFE, short LG_ACTIVO, double NU_AGNO_3A, double NU_AGNO_2A, double NU_AGNO_1A, double NU_AGNO_1D, double NU_AGNO_2D, double NU_AGNO_3D, double NU_AGNO_4D, double NU_AGNO_5D) {
                PATCR_BALANCES_CUENTARow rowPATCR_BALANCES_CUENTARow = ((PATCR_BALANCES_CUENTARow)(this.NewRow()));
                rowPATCR_BALANCES_CUENTARow.ItemArray = new object[] {
                        ID_SOLICITUD,
                        CD_MODELO,
                        CD_PLANTILLA,
                        CD_EPIGRAFE,
                        LG_ACTIVO,
                        NU_AGNO_3A,
                        NU_AGNO_2A,
                        NU_AGNO_1A,
                        NU_AGNO_1D,
                        NU_AGNO_2D,
                        NU_AGNO_3D,
                        NU_AGNO_4D,
                        NU_AGNO_5D};
                this.Rows.Add(rowPATCR_BALANCES_CUENTARow);
                return rowPATCR_BALANCES_CUENTARow;
            }
            
            public PATCR_BALANCES_CUENTARow FindByID_SOLICITUDCD_MODELOCD_PLANTILLACD_EPIGRAFELG_ACTIVO(int ID_SOLICITUD, string CD_MODELO, short CD_PLANTILLA, string CD_EPIGRAFE, short LG_ACTIVO) {
                return ((PATCR_BALANCES_CUENTARow)(this.Rows.Find(new object[] {
                            ID_SOLICITUD,
                            CD_MODELO,
                            CD_PLANTILLA,
                            CD_EPIGRAFE,
                            LG_ACTIVO})));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Collections.IEnumerator GetEnumerator() {
                return this.Rows.GetEnumerator();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public override global::System.Data.DataTable Clone() {
                PATCR_BALANCES_CUENTADataTable cln = ((PATCR_BALANCES_CUENTADataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataTable CreateInstance() {
                return new PATCR_BALANCES_CUENTADataTable();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal void InitVars() {
                this.columnID_SOLICITUD = base.Columns["ID_SOLICITUD"];
                this.columnCD_MODELO = base.Columns["CD_MODELO"];
                this.columnCD_PLANTILLA = base.Columns["CD_PLANTILLA"];
                this.columnCD_EPIGRAFE = base.Columns["CD_EPIGRAFE"];
                this.columnLG_ACTIVO = base.Columns["LG_ACTIVO"];
                this.columnNU_AGNO_3A = base.Columns["NU_AGNO_3A"];
                this.columnNU_AGNO_2A = base.Columns["NU_AGNO_2A"];
                this.columnNU_AGNO_1A = base.Columns["NU_AGNO_1A"];
                this.columnNU_AGNO_1D = base.Columns["NU_AGNO_1D"];
                this.columnNU_AGNO_2D = base.Columns["NU_AGNO_2D"];
                this.columnNU_AGNO_3D = base.Columns["NU_AGNO_3D"];
                this.columnNU_AGNO_4D = base.Columns["NU_AGNO_4D"];
                this.columnNU_AGNO_5D = base.Columns["NU_AGNO_5D"];
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnID_SOLICITUD = new global::System.Data.DataColumn("ID_SOLICITUD", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnID_SOLICITUD);
                this.columnCD_MODELO = new global::System.Data.DataColumn("CD_MODELO", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCD_MODELO);
                this.columnCD_PLANTILLA = new global::System.Data.DataColumn("CD_PLANTILLA", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCD_PLANTILLA);
                this.columnCD_EPIGRAFE = new global::System.Data.DataColumn("CD_EPIGRAFE", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCD_EPIGRAFE);
                this.columnLG_ACTIVO = new global::System.Data.DataColumn("LG_ACTIVO", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnLG_ACTIVO);
                this.columnNU_AGNO_3A = new global::System.Data.DataColumn("NU_AGNO_3A", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNU_AGNO_3A);
                this.columnNU_AGNO_2A = new global::System.Data.DataColumn("NU_AGNO_2A", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNU_AGNO_2A);
                this.columnNU_AGNO_1A = new global::System.Data.DataColumn("NU_AGNO_1A", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNU_AGNO_1A);
                this.columnNU_AGNO_1D = new global::System.Data.DataColumn("NU_AGNO_1D", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNU_AGNO_1D);
                this.columnNU_AGNO_2D = new global::System.Data.DataColumn("NU_AGNO_2D", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNU_AGNO_2D);
                this.columnNU_AGNO_3D = new global::System.Data.DataColumn("NU_AGNO_3D", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNU_AGNO_3D);
                this.columnNU_AGNO_4D = new global::System.Data.DataColumn("NU_AGNO_4D", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNU_AGNO_4D);
                this.columnNU_AGNO_5D = new global::System.Data.DataColumn("NU_AGNO_5D", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNU_AGNO_5D);
                this.Constraints.Add(new global::System.Data.UniqueConstraint("dsBalanceDatosKey1", new global::System.Data.DataColumn[] {
                                this.columnID_SOLICITUD,
                                this.columnCD_MODELO,
                                this.columnCD_PLANTILLA,
                                this.columnCD_EPIGRAFE,
                                this.columnLG_ACTIVO}, true));
                this.columnID_SOLICITUD.AllowDBNull = false;
                this.columnCD_MODELO.AllowDBNull = false;
                this.columnCD_PLANTILLA.AllowDBNull = false;
                this.columnCD_EPIGRAFE.AllowDBNull = false;
                this.columnLG_ACTIVO.AllowDBNull = false;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public PATCR_BALANCES_CUENTARow NewPATCR_BALANCES_CUENTARow() {
                return ((PATCR_BALANCES_CUENTARow)(this.NewRow()));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new PATCR_BALANCES_CUENTARow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(PATCR_BALANCES_CUENTARow);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.PATCR_BALANCES_CUENTARowChanged != null)) {
                    this.PATCR_BALANCES_CUENTARowChanged(this, new PATCR_BALANCES_CUENTARowChangeEvent(((PATCR_BALANCES_CUENTARow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.PATCR_BALANCES_CUENTARowChanging != null)) {
                    this.PATCR_BALANCES_CUENTARowChanging(this, new PATCR_BALANCES_CUENTARowChangeEvent(((PATCR_BALANCES_CUENTARow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.PATCR_BALANCES_CUENTARowDeleted != null)) {
                    this.PATCR_BALANCES_CUENTARowDeleted(this, new PATCR_BALANCES_CUENTARowChangeEvent(((PATCR_BALANCES_CUENTARow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.PATCR_BALANCES_CUENTARowDeleting != null)) {
                    this.PATCR_BALANCES_CUENTARowDeleting(this, new PATCR_BALANCES_CUENTARowChangeEvent(((PATCR_BALANCES_CUENTARow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void RemovePATCR_BALANCES_CUENTARow(PATCR_BALANCES_CUENTARow row) {
                this.Rows.Remove(row);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.Diagnostics.DebuggerStepThrough()]
        public class PATCR_BALANCES_CUENTARow : global::System.Data.DataRow {
            
            private PATCR_BALANCES_CUENTADataTable tablePATCR_BALANCES_CUENTA;
            
            internal PATCR_BALANCES_CUENTARow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tablePATCR_BALANCES_CUENTA = ((PATCR_BALANCES_CUENTADataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int ID_SOLICITUD {
                get {
                    return ((int)(this[this.tablePATCR_BALANCES_CUENTA.ID_SOLICITUDColumn]));
                }
                set {
                    this[this.tablePATCR_BALANCES_CUENTA.ID_SOLICITUDColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string CD_MODELO {
                get {
                    return ((string)(this[this.tablePATCR_BALANCES_CUENTA.CD_MODELOColumn]));
                }
                set {
                    this[this.tablePATCR_BALANCES_CUENTA.CD_MODELOColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public short CD_PLANTILLA {
                get {
                    return ((short)(this[this.tablePATCR_BALANCES_CUENTA.CD_PLANTILLAColumn]));
                }
                set {
                    this[this.tablePATCR_BALANCES_CUENTA.CD_PLANTILLAColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string CD_EPIGRAFE {
                get {
                    return ((string)(this[this.tablePATCR_BALANCES_CUENTA.CD_EPIGRAFEColumn]));
                }
                set {
                    this[this.tablePATCR_BALANCES_CUENTA.CD_EPIGRAFEColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public short LG_ACTIVO {
                get {
                    return ((short)(this[this.tablePATCR_BALANCES_CUENTA.LG_ACTIVOColumn]));
                }
                set {
                    this[this.tablePATCR_BALANCES_CUENTA.LG_ACTIVOColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public double NU_AGNO_3A {
                get {
                    try {
                        return ((double)(this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_3AColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_3AColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public double NU_AGNO_2A {
                get {
                    try {
                        return ((double)(this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_2AColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_2AColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public double NU_AGNO_1A {
                get {
                    try {
                        return ((double)(this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_1AColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_1AColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public double NU_AGNO_1D {
                get {
                    try {
                        return ((double)(this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_1DColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_1DColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public double NU_AGNO_2D {
                get {
                    try {
                        return ((double)(this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_2DColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_2DColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public double NU_AGNO_3D {
                get {
                    try {
                        return ((double)(this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_3DColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_3DColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public double NU_AGNO_4D {
                get {
                    try {
                        return ((double)(this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_4DColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_4DColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public double NU_AGNO_5D {
                get {
                    try {
                        return ((double)(this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_5DColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_5DColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsNU_AGNO_3ANull() {
                return this.IsNull(this.tablePATCR_BALANCES_CUENTA.NU_AGNO_3AColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetNU_AGNO_3ANull() {
                this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_3AColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsNU_AGNO_2ANull() {
                return this.IsNull(this.tablePATCR_BALANCES_CUENTA.NU_AGNO_2AColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetNU_AGNO_2ANull() {
                this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_2AColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsNU_AGNO_1ANull() {
                return this.IsNull(this.tablePATCR_BALANCES_CUENTA.NU_AGNO_1AColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetNU_AGNO_1ANull() {
                this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_1AColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsNU_AGNO_1DNull() {
                return this.IsNull(this.tablePATCR_BALANCES_CUENTA.NU_AGNO_1DColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetNU_AGNO_1DNull() {
                this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_1DColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsNU_AGNO_2DNull() {
                return this.IsNull(this.tablePATCR_BALANCES_CUENTA.NU_AGNO_2DColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetNU_AGNO_2DNull() {
                this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_2DColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsNU_AGNO_3DNull() {
                return this.IsNull(this.tablePATCR_BALANCES_CUENTA.NU_AGNO_3DColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetNU_AGNO_3DNull() {
                this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_3DColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsNU_AGNO_4DNull() {
                return this.IsNull(this.tablePATCR_BALANCES_CUENTA.NU_AGNO_4DColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetNU_AGNO_4DNull() {
                this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_4DColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsNU_AGNO_5DNull() {
                return this.IsNull(this.tablePATCR_BALANCES_CUENTA.NU_AGNO_5DColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetNU_AGNO_5DNull() {
                this[this.tablePATCR_BALANCES_CUENTA.NU_AGNO_5DColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Row event argument class
        ///</summary>
        [global::System.Diagnostics.DebuggerStepThrough()]
        public class PATCR_BALANCES_CUENTARowChangeEvent : global::System.EventArgs {
            
            private PATCR_BALANCES_CUENTARow eventRow;

            private global::System.Data.DataRowAction eventAction;
            
            public PATCR_BALANCES_CUENTARowChangeEvent(PATCR_BALANCES_CUENTARow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public PATCR_BALANCES_CUENTARow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }

        public delegate void PATCR_BALANCES_CUENTARowChangeEventHandler(object sender, PATCR_BALANCES_CUENTARowChangeEvent e);
    }
}

#pragma warning restore 1591
