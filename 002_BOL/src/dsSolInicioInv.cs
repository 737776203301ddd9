/*
 * Keeps request records in memory as a strongly typed ADO.NET DataSet with one table, whose
 * integer ID_SOLICITUD column is its primary key. The set gets its schema in one of three ways:
 * InitClass builds it in code, or it is rebuilt from a serialized schema string, or it is read
 * from XML. The last two merge a scratch DataSet into this one and then call InitVars. InitVars
 * re-binds the cached table and column fields by name, and the typed row properties read and write
 * cells only through those fields. The table re-raises each DataTable row event as a typed event
 * that carries the typed row.
 */
namespace BOL {
    using System;
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Diagnostics.DebuggerStepThrough()]
    public class dsSolInicioInv : global::System.Data.DataSet {
        /// <summary>
        /// Cached reference to the one typed table, set by InitClass or by InitVars. It is null
        /// whenever Tables holds no table under that name, for instance after the table is removed
        /// or when a deserialized schema lacked it.
        /// </summary>
        private PATCD_SOLICITUDES_INICIO_INVDataTable tablePATCD_SOLICITUDES_INICIO_INV;

        /// <summary>
        /// Builds the default schema first, then subscribes SchemaChanged to both the table and
        /// relation collections. A later removal then re-binds the cached table field instead of
        /// leaving it pointing at a table that is no longer in the set.
        /// </summary>
        public dsSolInicioInv() {
            this.InitClass();
            global::System.ComponentModel.CollectionChangeEventHandler schemaChangedHandler = new global::System.ComponentModel.CollectionChangeEventHandler(this.SchemaChanged);
            base.Tables.CollectionChanged += schemaChangedHandler;
            base.Relations.CollectionChanged += schemaChangedHandler;
        }
        
        /// <summary>
        /// Deserialization constructor. When the stream carries an XmlSchema string, the schema is
        /// parsed into a scratch DataSet. The typed table and the dataset settings are taken from
        /// it, and the scratch set is merged in. With no schema string it falls back to InitClass.
        /// Either way the row data is then read by GetSerializationData, which needs the schema
        /// already in place.
        /// </summary>
        protected dsSolInicioInv(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) {
            string strSchema = ((string)(info.GetValue("XmlSchema", typeof(string))));
            if ((strSchema != null)) {
                // Scratch DataSet. The schema is read here first so the typed table can be created
                // and added to this set before any columns exist, and the scratch set is then
                // merged in.
                global::System.Data.DataSet ds = new global::System.Data.DataSet();
                global::System.Xml.XmlTextReader schemaReader = new global::System.Xml.XmlTextReader(new global::System.IO.StringReader(strSchema));
                // With DtdProcessing.Prohibit, a schema string that contains a DOCTYPE makes the
                // read throw XmlException instead of processing the DTD.
                schemaReader.DtdProcessing = global::System.Xml.DtdProcessing.Prohibit;
                ds.ReadXmlSchema(schemaReader);
                // The typed table is only created when the schema names it. Otherwise no table of
                // that name exists, InitVars leaves the cached field null, and the
                // PATCD_SOLICITUDES_INICIO_INV property returns null.
                if ((ds.Tables["PATCD_SOLICITUDES_INICIO_INV"] != null)) {
                    // This constructor copies only table-level settings such as name, prefix and
                    // capacity, so the new typed table starts with no columns. The columns arrive
                    // through the Merge below. Adding the typed table before merging makes Merge
                    // fill this class instead of adding a plain DataTable of the same name.
                    base.Tables.Add(new PATCD_SOLICITUDES_INICIO_INVDataTable(ds.Tables["PATCD_SOLICITUDES_INICIO_INV"]));
                }
                // Dataset-wide settings are copied from the scratch set. The merge and any later
                // XML output then use the serialized name, namespace, locale and case rule, since
                // InitClass's defaults are never applied on this path.
                this.DataSetName = ds.DataSetName;
                this.Prefix = ds.Prefix;
                this.Namespace = ds.Namespace;
                this.Locale = ds.Locale;
                this.CaseSensitive = ds.CaseSensitive;
                // Set before Merge. The merged rows are therefore validated against the key when
                // the merge finishes only if the serialized set had constraints turned on.
                this.EnforceConstraints = ds.EnforceConstraints;
                // With preserveChanges false, incoming values overwrite existing ones.
                // MissingSchemaAction.Add creates every column, key and table the target lacks.
                // Because the typed table is still empty of columns, this is how its columns get
                // created.
                this.Merge(ds, false, global::System.Data.MissingSchemaAction.Add);
                // Must follow the merge. Before it the typed table has no columns, so InitVars
                // would bind every column field to null.
                this.InitVars();
            }
            else {
                this.InitClass();
            }
            // Reads the serialized rows onto the schema built above. It comes after both branches
            // because rows cannot be placed into tables or columns that do not exist yet.
            this.GetSerializationData(info, context);
            // Subscribed only now, so SchemaChanged sees none of the additions made above. From
            // here on it re-binds after removals, exactly as in the public constructor.
            global::System.ComponentModel.CollectionChangeEventHandler schemaChangedHandler = new global::System.ComponentModel.CollectionChangeEventHandler(this.SchemaChanged);
            base.Tables.CollectionChanged += schemaChangedHandler;
            base.Relations.CollectionChanged += schemaChangedHandler;
        }
        
        /// <summary>
        /// Returns the cached field rather than looking the table up in Tables. It reflects the
        /// last InitClass or InitVars and can be null when no table of that name is present.
        /// </summary>
        [global::System.ComponentModel.Browsable(false)]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        public PATCD_SOLICITUDES_INICIO_INVDataTable PATCD_SOLICITUDES_INICIO_INV {
            get {
                return this.tablePATCD_SOLICITUDES_INICIO_INV;
            }
        }
        
        /// <summary>
        /// base.Clone copies the schema into a new instance of this class. InitVars then re-binds
        /// the clone's cached table and column fields by name, so they refer to the clone's own
        /// table.
        /// </summary>
        public override global::System.Data.DataSet Clone() {
            dsSolInicioInv cln = ((dsSolInicioInv)(base.Clone()));
            cln.InitVars();
            return cln;
        }
        
        /// <summary>
        /// Returning false keeps the component model from persisting the Tables collection
        /// separately. The schema is instead rebuilt by InitClass or carried in the serialized
        /// schema string.
        /// </summary>
        protected override bool ShouldSerializeTables() {
            return false;
        }
        
        /// <summary>
        /// Same for Relations; InitClass defines no relations for this set.
        /// </summary>
        protected override bool ShouldSerializeRelations() {
            return false;
        }
        
        /// <summary>
        /// Rebuilds the set from XML the same way as the deserialization constructor, but from one
        /// reader that holds both schema and data. Reset first drops the existing table, then
        /// ReadXml fills a scratch set that is merged in. If the XML holds no inline schema,
        /// ReadXml infers one from the elements it finds.
        /// </summary>
        protected override void ReadXmlSerializable(global::System.Xml.XmlReader reader) {
            // Without Reset, the InitClass table would still be present, and adding the rebuilt
            // table under the same name below could collide with it. After Reset, the cached field
            // is only re-bound by the InitVars call at the end.
            this.Reset();
            global::System.Data.DataSet ds = new global::System.Data.DataSet();
            ds.ReadXml(reader);
            // As in the constructor, the typed table is added empty only when the XML named it, so
            // Merge fills the typed class instead of adding a plain DataTable.
            if ((ds.Tables["PATCD_SOLICITUDES_INICIO_INV"] != null)) {
                base.Tables.Add(new PATCD_SOLICITUDES_INICIO_INVDataTable(ds.Tables["PATCD_SOLICITUDES_INICIO_INV"]));
            }
            this.DataSetName = ds.DataSetName;
            this.Prefix = ds.Prefix;
            this.Namespace = ds.Namespace;
            this.Locale = ds.Locale;
            this.CaseSensitive = ds.CaseSensitive;
            this.EnforceConstraints = ds.EnforceConstraints;
            // Merge copies the XML's rows as well as any missing columns. With preserveChanges
            // false, the incoming values win.
            this.Merge(ds, false, global::System.Data.MissingSchemaAction.Add);
            // Re-binds after the merge so the column fields point at the merged columns. A column
            // the XML lacked leaves its field null.
            this.InitVars();
        }
        
        /// <summary>
        /// Produces the XmlSchema object that serializers ask for, by writing this set's schema
        /// into memory and parsing it back.
        /// </summary>
        protected override global::System.Xml.Schema.XmlSchema GetSchemaSerializable() {
            global::System.IO.MemoryStream stream = new global::System.IO.MemoryStream();
            // A null encoding makes XmlTextWriter write UTF-8 and omit the encoding attribute from
            // the XML declaration.
            this.WriteXmlSchema(new global::System.Xml.XmlTextWriter(stream, null));
            // The writer leaves the stream positioned at the end of the schema. Rewinding to 0
            // makes the reader start at the first byte instead of finding nothing left to read.
            stream.Position = 0;
            // The null validation handler means a malformed schema throws while being parsed
            // instead of being reported through a callback.
            return global::System.Xml.Schema.XmlSchema.Read(new global::System.Xml.XmlTextReader(stream), null);
        }
        
        /// <summary>
        /// Re-binds the cached table field from Tables by name and, when a table is found, has it
        /// re-bind its own column fields. Called after a clone, after the merge-based rebuilds and
        /// after removals reported by SchemaChanged. The cast is direct, so a same-named table that
        /// is not the typed class would throw InvalidCastException.
        /// </summary>
        internal void InitVars() {
            this.tablePATCD_SOLICITUDES_INICIO_INV = ((PATCD_SOLICITUDES_INICIO_INVDataTable)(base.Tables["PATCD_SOLICITUDES_INICIO_INV"]));
            if ((this.tablePATCD_SOLICITUDES_INICIO_INV != null)) {
                this.tablePATCD_SOLICITUDES_INICIO_INV.InitVars();
            }
        }
        
        /// <summary>
        /// Default schema for a fresh set: fixed name and namespace, en-US locale, case-insensitive
        /// comparisons and constraints on. It then adds one new typed table, whose own InitClass
        /// creates the columns and the key. With EnforceConstraints true, a duplicate or missing
        /// ID_SOLICITUD is rejected as soon as a row is added.
        /// </summary>
        private void InitClass() {
            this.DataSetName = "dsSolInicioInv";
            this.Prefix = "";
            this.Namespace = "http://tempuri.org/dsSolInicioInv.xsd";
            // A fixed culture makes string sorting and comparison in the table independent of the
            // machine's culture. With CaseSensitive false below, "ABC" and "abc" compare equal in
            // Select and filter expressions.
            this.Locale = new global::System.Globalization.CultureInfo("en-US");
            this.CaseSensitive = false;
            this.EnforceConstraints = true;
            // The table's columns already exist from its own constructor, so this path needs no
            // InitVars call.
            this.tablePATCD_SOLICITUDES_INICIO_INV = new PATCD_SOLICITUDES_INICIO_INVDataTable();
            base.Tables.Add(this.tablePATCD_SOLICITUDES_INICIO_INV);
        }
        
        /// <summary>
        /// Found by name through the component model's ShouldSerialize convention. Returning false
        /// keeps the table property from being persisted on its own.
        /// </summary>
        private bool ShouldSerializePATCD_SOLICITUDES_INICIO_INV() {
            return false;
        }
        
        /// <summary>
        /// Only removals re-bind. After the table is removed, InitVars finds nothing and sets the
        /// cached field to null. Additions are ignored, so code that adds a replacement table has
        /// to call InitVars itself, as the rebuild paths above do.
        /// </summary>
        private void SchemaChanged(object sender, global::System.ComponentModel.CollectionChangeEventArgs e) {
            if ((e.Action == global::System.ComponentModel.CollectionChangeAction.Remove)) {
                this.InitVars();
            }
        }
        
        /// <summary>
        /// Handler signature shared by the table's four typed row events. The argument carries the
        /// typed row and the DataRowAction taken from the underlying DataTable event.
        /// </summary>
        public delegate void PATCD_SOLICITUDES_INICIO_INVRowChangeEventHandler(object sender, PATCD_SOLICITUDES_INICIO_INVRowChangeEvent e);

        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        [global::System.Diagnostics.DebuggerStepThrough()]
        public class PATCD_SOLICITUDES_INICIO_INVDataTable : global::System.Data.DataTable, global::System.Collections.IEnumerable {
            /// <summary>
            /// Column fields, filled by InitClass when the table is built in code or by InitVars
            /// after a rebuild. A field is null when no column with its name exists.
            /// </summary>
            private global::System.Data.DataColumn columnID_SOLICITUD;

            private global::System.Data.DataColumn columnCD_TIPO_SOLICITUD;
            
            private global::System.Data.DataColumn columnCD_DECRETO;
            
            private global::System.Data.DataColumn columnTX_NOMBRE_SOLICITANTE;

            private global::System.Data.DataColumn columnTX_CIFNIF_SOLICITANTE;

            private global::System.Data.DataColumn columnTX_DOMICILIO_SOCIAL;

            private global::System.Data.DataColumn columnCD_PROVINCIA;

            private global::System.Data.DataColumn columnCD_MUNICIPIO;

            private global::System.Data.DataColumn columnNU_POSTAL_SOLICITANTE;

            private global::System.Data.DataColumn columnTX_TELEFONO_SOLICITANTE;

            private global::System.Data.DataColumn columnTX_FAX_SOLICITANTE;

            private global::System.Data.DataColumn columnTX_EMAIL_SOLICITANTE;

            private global::System.Data.DataColumn columnTX_APELLIDO1_REP;

            private global::System.Data.DataColumn columnTX_APELLIDO2_REP;

            private global::System.Data.DataColumn columnTX_NOMBRE_REP;

            private global::System.Data.DataColumn columnTX_CIFNIF_REP;

            private global::System.Data.DataColumn columnTX_CARGO_REP;

            private global::System.Data.DataColumn columnTX_DOMICILIO_NOTIFICACION;

            private global::System.Data.DataColumn columnCD_PROVINCIA_REP;

            private global::System.Data.DataColumn columnCD_MUNICIPIO_REP;

            private global::System.Data.DataColumn columnNU_POSTAL_NOT;

            private global::System.Data.DataColumn columnTX_TELEFONO_NOTIFICACION;

            private global::System.Data.DataColumn columnTX_FAX_NOTIFICACION;

            private global::System.Data.DataColumn columnTX_EMAIL_NOTIFICACION;

            private global::System.Data.DataColumn columnTX_TITULO_INVERSION;

            private global::System.Data.DataColumn columnCD_SECTOR;

            private global::System.Data.DataColumn columnCD_PROVINCIA_INV;

            private global::System.Data.DataColumn columnCD_MUNICIPIO_INV;

            private global::System.Data.DataColumn columnnRIA;

            private global::System.Data.DataColumn columnNU_IMPORTE_SOLICITADO;

            private global::System.Data.DataColumn columnNU_PORCENTAJE_SOLICITADO;

            private global::System.Data.DataColumn columnTX_LOCALIDAD;

            private global::System.Data.DataColumn columnTX_LOCALIDAD_REP;

            private global::System.Data.DataColumn columnTX_LOCALIDAD_INV;

            /// <summary>
            /// Used for a set built in code and by CreateInstance. InitClass adds the columns and
            /// the ID_SOLICITUD key.
            /// </summary>
            internal PATCD_SOLICITUDES_INICIO_INVDataTable() : 
                    base("PATCD_SOLICITUDES_INICIO_INV") {
                this.InitClass();
            }
            
            /// <summary>
            /// Wraps a table read from a schema. Only settings are copied, not columns or rows; the
            /// caller's Merge supplies those before InitVars. The case rule, locale and namespace
            /// are copied only when they differ from the source table's DataSet, so matching values
            /// stay inherited from the parent set. table.DataSet must not be null, since it is read
            /// unconditionally.
            /// </summary>
            internal PATCD_SOLICITUDES_INICIO_INVDataTable(global::System.Data.DataTable table) : 
                    base(table.TableName) {
                if ((table.CaseSensitive != table.DataSet.CaseSensitive)) {
                    this.CaseSensitive = table.CaseSensitive;
                }
                // Locales are compared by culture name. For example, "en-US" against "es-ES"
                // differ, so the table keeps its own locale, while equal names leave the locale
                // inherited from the set.
                if ((string.CompareOrdinal(table.Locale.ToString(), table.DataSet.Locale.ToString()) != 0)) {
                    this.Locale = table.Locale;
                }
                // An ordinal comparison, so namespaces that differ only in letter case count as
                // different and are copied onto the table.
                if ((string.CompareOrdinal(table.Namespace, table.DataSet.Namespace) != 0)) {
                    this.Namespace = table.Namespace;
                }
                this.Prefix = table.Prefix;
                // The source's minimum row capacity and display expression are carried over rather
                // than left at their defaults.
                this.MinimumCapacity = table.MinimumCapacity;
                this.DisplayExpression = table.DisplayExpression;
            }
            
            /// <summary>
            /// Counts every entry in Rows. That still includes rows marked Deleted until changes
            /// are accepted, so the count can exceed the number of live rows.
            /// </summary>
            [global::System.ComponentModel.Browsable(false)]
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }

            /// <summary>
            /// Internal column accessors used by the typed row properties and the Is and Set Null
            /// methods. Each returns the field that InitClass or InitVars stored, so row code never
            /// looks columns up by name.
            /// </summary>
            internal global::System.Data.DataColumn ID_SOLICITUDColumn {
                get {
                    return this.columnID_SOLICITUD;
                }
            }

            internal global::System.Data.DataColumn CD_TIPO_SOLICITUDColumn {
                get {
                    return this.columnCD_TIPO_SOLICITUD;
                }
            }
            
            internal global::System.Data.DataColumn CD_DECRETOColumn {
                get {
                    return this.columnCD_DECRETO;
                }
            }
            
            internal global::System.Data.DataColumn TX_NOMBRE_SOLICITANTEColumn {
                get {
                    return this.columnTX_NOMBRE_SOLICITANTE;
                }
            }

            internal global::System.Data.DataColumn TX_CIFNIF_SOLICITANTEColumn {
                get {
                    return this.columnTX_CIFNIF_SOLICITANTE;
                }
            }

            internal global::System.Data.DataColumn TX_DOMICILIO_SOCIALColumn {
                get {
                    return this.columnTX_DOMICILIO_SOCIAL;
                }
            }

            internal global::System.Data.DataColumn CD_PROVINCIAColumn {
                get {
                    return this.columnCD_PROVINCIA;
                }
            }

            internal global::System.Data.DataColumn CD_MUNICIPIOColumn {
                get {
                    return this.columnCD_MUNICIPIO;
                }
            }

            internal global::System.Data.DataColumn NU_POSTAL_SOLICITANTEColumn {
                get {
                    return this.columnNU_POSTAL_SOLICITANTE;
                }
            }

            internal global::System.Data.DataColumn TX_TELEFONO_SOLICITANTEColumn {
                get {
                    return this.columnTX_TELEFONO_SOLICITANTE;
                }
            }

            internal global::System.Data.DataColumn TX_FAX_SOLICITANTEColumn {
                get {
                    return this.columnTX_FAX_SOLICITANTE;
                }
            }

            internal global::System.Data.DataColumn TX_EMAIL_SOLICITANTEColumn {
                get {
                    return this.columnTX_EMAIL_SOLICITANTE;
                }
            }

            internal global::System.Data.DataColumn TX_APELLIDO1_REPColumn {
                get {
                    return this.columnTX_APELLIDO1_REP;
                }
            }

            internal global::System.Data.DataColumn TX_APELLIDO2_REPColumn {
                get {
                    return this.columnTX_APELLIDO2_REP;
                }
            }

            internal global::System.Data.DataColumn TX_NOMBRE_REPColumn {
                get {
                    return this.columnTX_NOMBRE_REP;
                }
            }

            internal global::System.Data.DataColumn TX_CIFNIF_REPColumn {
                get {
                    return this.columnTX_CIFNIF_REP;
                }
            }

            internal global::System.Data.DataColumn TX_CARGO_REPColumn {
                get {
                    return this.columnTX_CARGO_REP;
                }
            }

            internal global::System.Data.DataColumn TX_DOMICILIO_NOTIFICACIONColumn {
                get {
                    return this.columnTX_DOMICILIO_NOTIFICACION;
                }
            }

            internal global::System.Data.DataColumn CD_PROVINCIA_REPColumn {
                get {
                    return this.columnCD_PROVINCIA_REP;
                }
            }

            internal global::System.Data.DataColumn CD_MUNICIPIO_REPColumn {
                get {
                    return this.columnCD_MUNICIPIO_REP;
                }
            }

            internal global::System.Data.DataColumn NU_POSTAL_NOTColumn {
                get {
                    return this.columnNU_POSTAL_NOT;
                }
            }

            internal global::System.Data.DataColumn TX_TELEFONO_NOTIFICACIONColumn {
                get {
                    return this.columnTX_TELEFONO_NOTIFICACION;
                }
            }

            internal global::System.Data.DataColumn TX_FAX_NOTIFICACIONColumn {
                get {
                    return this.columnTX_FAX_NOTIFICACION;
                }
            }

            internal global::System.Data.DataColumn TX_EMAIL_NOTIFICACIONColumn {
                get {
                    return this.columnTX_EMAIL_NOTIFICACION;
                }
            }

            internal global::System.Data.DataColumn TX_TITULO_INVERSIONColumn {
                get {
                    return this.columnTX_TITULO_INVERSION;
                }
            }

            internal global::System.Data.DataColumn CD_SECTORColumn {
                get {
                    return this.columnCD_SECTOR;
                }
            }

            internal global::System.Data.DataColumn CD_PROVINCIA_INVColumn {
                get {
                    return this.columnCD_PROVINCIA_INV;
                }
            }

            internal global::System.Data.DataColumn CD_MUNICIPIO_INVColumn {
                get {
                    return this.columnCD_MUNICIPIO_INV;
                }
            }

            internal global::System.Data.DataColumn nRIAColumn {
                get {
                    return this.columnnRIA;
                }
            }

            internal global::System.Data.DataColumn NU_IMPORTE_SOLICITADOColumn {
                get {
                    return this.columnNU_IMPORTE_SOLICITADO;
                }
            }

            internal global::System.Data.DataColumn NU_PORCENTAJE_SOLICITADOColumn {
                get {
                    return this.columnNU_PORCENTAJE_SOLICITADO;
                }
            }

            internal global::System.Data.DataColumn TX_LOCALIDADColumn {
                get {
                    return this.columnTX_LOCALIDAD;
                }
            }

            internal global::System.Data.DataColumn TX_LOCALIDAD_REPColumn {
                get {
                    return this.columnTX_LOCALIDAD_REP;
                }
            }

            internal global::System.Data.DataColumn TX_LOCALIDAD_INVColumn {
                get {
                    return this.columnTX_LOCALIDAD_INV;
                }
            }

            /// <summary>
            /// Indexes Rows by position and casts the result to the typed row. An index outside 0
            /// to Count - 1 throws IndexOutOfRangeException, and the positions include rows marked
            /// Deleted.
            /// </summary>
            public PATCD_SOLICITUDES_INICIO_INVRow this[int index] {
                get {
                    return ((PATCD_SOLICITUDES_INICIO_INVRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Typed events, raised by the OnRow overrides below only after the base DataTable
            /// event for the same change has fired.
            /// </summary>
            public event PATCD_SOLICITUDES_INICIO_INVRowChangeEventHandler PATCD_SOLICITUDES_INICIO_INVRowChanging;
            
            public event PATCD_SOLICITUDES_INICIO_INVRowChangeEventHandler PATCD_SOLICITUDES_INICIO_INVRowChanged;
            
            public event PATCD_SOLICITUDES_INICIO_INVRowChangeEventHandler PATCD_SOLICITUDES_INICIO_INVRowDeleting;
            
            public event PATCD_SOLICITUDES_INICIO_INVRowChangeEventHandler PATCD_SOLICITUDES_INICIO_INVRowDeleted;
            
            /// <summary>
            /// Adds a row made by NewPATCD_SOLICITUDES_INICIO_INVRow. A row that already belongs to
            /// a table throws ArgumentException. While constraints are enforced, a duplicate or
            /// missing ID_SOLICITUD is rejected by the key.
            /// </summary>
            public void AddPATCD_SOLICITUDES_INICIO_INVRow(PATCD_SOLICITUDES_INICIO_INVRow row) {
                this.Rows.Add(row);
            }
            
            /// <summary>
            /// Builds, fills and adds a row in one call. ItemArray assigns values by position, so
            /// the argument order must match the column order in InitClass: the first value goes to
            /// ID_SOLICITUD, the ninth (NU_POSTAL_SOLICITANTE) to the ninth column, and so on. The
            /// value-type parameters cannot carry DBNull, so rows that need null in those columns
            /// are built with NewPATCD_SOLICITUDES_INICIO_INVRow and the Set Null methods instead.
            /// </summary>
            public PATCD_SOLICITUDES_INICIO_INVRow AddPATCD_SOLICITUDES_INICIO_INVRow(int ID_SOLICITUD, short CD_TIPO_SOLICITUD, short CD_DECRETO, string TX_NOMBRE_SOLICITANTE, string TX_CIFNIF_SOLICITANTE, string TX_DOMICILIO_SOCIAL, short CD_PROVINCIA, short CD_MUNICIPIO, int NU_POSTAL_SOLICITANTE, string TX_TELEFONO_SOLICITANTE, string TX_FAX_SOLICITANTE, string TX_EMAIL_SOLICITANTE, string TX_APELLIDO1_REP, string TX_APELLIDO2_REP, string TX_NOMBRE_REP, string TX_CIFNIF_REP, string TX_CARGO_REP, string TX_DOMICILIO_NOTIFICACION, short CD_PROVINCIA_REP, short CD_MUNICIPIO_REP, int NU_POSTAL_NOT, string TX_TELEFONO_NOTIFICACION, string TX_FAX_NOTIFICACION, string TX_EMAIL_NOTIFICACION, string TX_TITULO_INVERSION, short CD_SECTOR, short CD_PROVINCIA_INV, short CD_MUNICIPIO_INV, string nRIA, double NU_IMPORTE_SOLICITADO, double NU_PORCENTAJE_SOLICITADO, string TX_LOCALIDAD, string TX_LOCALIDAD_REP, string TX_LOCALIDAD_INV) {
                // NewRow goes through NewRowFromBuilder, so the cast to the typed row holds.
                PATCD_SOLICITUDES_INICIO_INVRow rowPATCD_SOLICITUDES_INICIO_INVRow = ((PATCD_SOLICITUDES_INICIO_INVRow)(this.NewRow()));
                rowPATCD_SOLICITUDES_INICIO_INVRow.ItemArray = new object[] {
                        ID_SOLICITUD,
                        CD_TIPO_SOLICITUD,
                        CD_DECRETO,
                        TX_NOMBRE_SOLICITANTE,
                        TX_CIFNIF_SOLICITANTE,
                        TX_DOMICILIO_SOCIAL,
                        CD_PROVINCIA,
                        CD_MUNICIPIO,
                        NU_POSTAL_SOLICITANTE,
                        TX_TELEFONO_SOLICITANTE,
                        TX_FAX_SOLICITANTE,
                        TX_EMAIL_SOLICITANTE,
                        TX_APELLIDO1_REP,
                        TX_APELLIDO2_REP,
                        TX_NOMBRE_REP,
                        TX_CIFNIF_REP,
                        TX_CARGO_REP,
                        TX_DOMICILIO_NOTIFICACION,
                        CD_PROVINCIA_REP,
                        CD_MUNICIPIO_REP,
                        NU_POSTAL_NOT,
                        TX_TELEFONO_NOTIFICACION,
                        TX_FAX_NOTIFICACION,
                        TX_EMAIL_NOTIFICACION,
                        TX_TITULO_INVERSION,
                        CD_SECTOR,
                        CD_PROVINCIA_INV,
                        CD_MUNICIPIO_INV,
                        nRIA,
                        NU_IMPORTE_SOLICITADO,
                        NU_PORCENTAJE_SOLICITADO,
                        TX_LOCALIDAD,
                        TX_LOCALIDAD_REP,
                        TX_LOCALIDAD_INV};
                // The key and null checks run here. For example, adding ID 7 when a row with ID 7
                // already exists throws ConstraintException, and the new row is not added. A
                // successful add raises the typed RowChanging and RowChanged events with action
                // Add.
                this.Rows.Add(rowPATCD_SOLICITUDES_INICIO_INVRow);
                return rowPATCD_SOLICITUDES_INICIO_INVRow;
            }
            
            /// <summary>
            /// Rows.Find needs a primary key, which the UniqueConstraint created in InitClass
            /// supplies on ID_SOLICITUD. Returns null when no row has the given ID, so callers must
            /// check the result before using it.
            /// </summary>
            public PATCD_SOLICITUDES_INICIO_INVRow FindByID_SOLICITUD(int ID_SOLICITUD) {
                return ((PATCD_SOLICITUDES_INICIO_INVRow)(this.Rows.Find(new object[] {
                            ID_SOLICITUD})));
            }
            
            /// <summary>
            /// Returns the Rows enumerator unchanged, so items come back as object, in the same
            /// order as the positional indexer.
            /// </summary>
            public System.Collections.IEnumerator GetEnumerator() {
                return this.Rows.GetEnumerator();
            }
            
            /// <summary>
            /// The base clone copies the schema, without rows, into a new instance from
            /// CreateInstance. InitVars then re-binds the column fields by name to the clone's own
            /// columns.
            /// </summary>
            public override global::System.Data.DataTable Clone() {
                PATCD_SOLICITUDES_INICIO_INVDataTable cln = ((PATCD_SOLICITUDES_INICIO_INVDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            
            /// <summary>
            /// Called by the base Clone and Copy so they produce this typed class rather than a
            /// plain DataTable. The instance comes from the parameterless constructor.
            /// </summary>
            protected override global::System.Data.DataTable CreateInstance() {
                return new PATCD_SOLICITUDES_INICIO_INVDataTable();
            }
            
            /// <summary>
            /// Re-binds every column field by name after the columns were created outside InitClass
            /// or replaced. A name the current schema lacks leaves that field null, and the typed
            /// row members that use it then have no column to read or write.
            /// </summary>
            internal void InitVars() {
                this.columnID_SOLICITUD = base.Columns["ID_SOLICITUD"];
                this.columnCD_TIPO_SOLICITUD = base.Columns["CD_TIPO_SOLICITUD"];
                this.columnCD_DECRETO = base.Columns["CD_DECRETO"];
                this.columnTX_NOMBRE_SOLICITANTE = base.Columns["TX_NOMBRE_SOLICITANTE"];
                this.columnTX_CIFNIF_SOLICITANTE = base.Columns["TX_CIFNIF_SOLICITANTE"];
                this.columnTX_DOMICILIO_SOCIAL = base.Columns["TX_DOMICILIO_SOCIAL"];
                this.columnCD_PROVINCIA = base.Columns["CD_PROVINCIA"];
                this.columnCD_MUNICIPIO = base.Columns["CD_MUNICIPIO"];
                this.columnNU_POSTAL_SOLICITANTE = base.Columns["NU_POSTAL_SOLICITANTE"];
                this.columnTX_TELEFONO_SOLICITANTE = base.Columns["TX_TELEFONO_SOLICITANTE"];
                this.columnTX_FAX_SOLICITANTE = base.Columns["TX_FAX_SOLICITANTE"];
                this.columnTX_EMAIL_SOLICITANTE = base.Columns["TX_EMAIL_SOLICITANTE"];
                this.columnTX_APELLIDO1_REP = base.Columns["TX_APELLIDO1_REP"];
                this.columnTX_APELLIDO2_REP = base.Columns["TX_APELLIDO2_REP"];
                this.columnTX_NOMBRE_REP = base.Columns["TX_NOMBRE_REP"];
                this.columnTX_CIFNIF_REP = base.Columns["TX_CIFNIF_REP"];
                this.columnTX_CARGO_REP = base.Columns["TX_CARGO_REP"];
                this.columnTX_DOMICILIO_NOTIFICACION = base.Columns["TX_DOMICILIO_NOTIFICACION"];
                this.columnCD_PROVINCIA_REP = base.Columns["CD_PROVINCIA_REP"];
                this.columnCD_MUNICIPIO_REP = base.Columns["CD_MUNICIPIO_REP"];
                this.columnNU_POSTAL_NOT = base.Columns["NU_POSTAL_NOT"];
                this.columnTX_TELEFONO_NOTIFICACION = base.Columns["TX_TELEFONO_NOTIFICACION"];
                this.columnTX_FAX_NOTIFICACION = base.Columns["TX_FAX_NOTIFICACION"];
                this.columnTX_EMAIL_NOTIFICACION = base.Columns["TX_EMAIL_NOTIFICACION"];
                this.columnTX_TITULO_INVERSION = base.Columns["TX_TITULO_INVERSION"];
                this.columnCD_SECTOR = base.Columns["CD_SECTOR"];
                this.columnCD_PROVINCIA_INV = base.Columns["CD_PROVINCIA_INV"];
                this.columnCD_MUNICIPIO_INV = base.Columns["CD_MUNICIPIO_INV"];
                this.columnnRIA = base.Columns["nRIA"];
                this.columnNU_IMPORTE_SOLICITADO = base.Columns["NU_IMPORTE_SOLICITADO"];
                this.columnNU_PORCENTAJE_SOLICITADO = base.Columns["NU_PORCENTAJE_SOLICITADO"];
                this.columnTX_LOCALIDAD = base.Columns["TX_LOCALIDAD"];
                this.columnTX_LOCALIDAD_REP = base.Columns["TX_LOCALIDAD_REP"];
                this.columnTX_LOCALIDAD_INV = base.Columns["TX_LOCALIDAD_INV"];
            }
            
            /// <summary>
            /// Creates the columns in the order that the positional ItemArray in the long add
            /// overload relies on. Each column gets a CLR type that the row getters cast to
            /// exactly: int, short, double or string. MappingType.Element makes each column an XML
            /// child element when written out.
            /// </summary>
            private void InitClass() {
                this.columnID_SOLICITUD = new global::System.Data.DataColumn("ID_SOLICITUD", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnID_SOLICITUD);
                this.columnCD_TIPO_SOLICITUD = new global::System.Data.DataColumn("CD_TIPO_SOLICITUD", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCD_TIPO_SOLICITUD);
                this.columnCD_DECRETO = new global::System.Data.DataColumn("CD_DECRETO", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCD_DECRETO);
                this.columnTX_NOMBRE_SOLICITANTE = new global::System.Data.DataColumn("TX_NOMBRE_SOLICITANTE", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_NOMBRE_SOLICITANTE);
                this.columnTX_CIFNIF_SOLICITANTE = new global::System.Data.DataColumn("TX_CIFNIF_SOLICITANTE", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_CIFNIF_SOLICITANTE);
                this.columnTX_DOMICILIO_SOCIAL = new global::System.Data.DataColumn("TX_DOMICILIO_SOCIAL", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_DOMICILIO_SOCIAL);
                this.columnCD_PROVINCIA = new global::System.Data.DataColumn("CD_PROVINCIA", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCD_PROVINCIA);
                this.columnCD_MUNICIPIO = new global::System.Data.DataColumn("CD_MUNICIPIO", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCD_MUNICIPIO);
                this.columnNU_POSTAL_SOLICITANTE = new global::System.Data.DataColumn("NU_POSTAL_SOLICITANTE", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNU_POSTAL_SOLICITANTE);
                this.columnTX_TELEFONO_SOLICITANTE = new global::System.Data.DataColumn("TX_TELEFONO_SOLICITANTE", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_TELEFONO_SOLICITANTE);
                this.columnTX_FAX_SOLICITANTE = new global::System.Data.DataColumn("TX_FAX_SOLICITANTE", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_FAX_SOLICITANTE);
                this.columnTX_EMAIL_SOLICITANTE = new global::System.Data.DataColumn("TX_EMAIL_SOLICITANTE", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_EMAIL_SOLICITANTE);
                this.columnTX_APELLIDO1_REP = new global::System.Data.DataColumn("TX_APELLIDO1_REP", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_APELLIDO1_REP);
                this.columnTX_APELLIDO2_REP = new global::System.Data.DataColumn("TX_APELLIDO2_REP", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_APELLIDO2_REP);
                this.columnTX_NOMBRE_REP = new global::System.Data.DataColumn("TX_NOMBRE_REP", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_NOMBRE_REP);
                this.columnTX_CIFNIF_REP = new global::System.Data.DataColumn("TX_CIFNIF_REP", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_CIFNIF_REP);
                this.columnTX_CARGO_REP = new global::System.Data.DataColumn("TX_CARGO_REP", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_CARGO_REP);
                this.columnTX_DOMICILIO_NOTIFICACION = new global::System.Data.DataColumn("TX_DOMICILIO_NOTIFICACION", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_DOMICILIO_NOTIFICACION);
                this.columnCD_PROVINCIA_REP = new global::System.Data.DataColumn("CD_PROVINCIA_REP", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCD_PROVINCIA_REP);
                this.columnCD_MUNICIPIO_REP = new global::System.Data.DataColumn("CD_MUNICIPIO_REP", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCD_MUNICIPIO_REP);
                this.columnNU_POSTAL_NOT = new global::System.Data.DataColumn("NU_POSTAL_NOT", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNU_POSTAL_NOT);
                this.columnTX_TELEFONO_NOTIFICACION = new global::System.Data.DataColumn("TX_TELEFONO_NOTIFICACION", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_TELEFONO_NOTIFICACION);
                this.columnTX_FAX_NOTIFICACION = new global::System.Data.DataColumn("TX_FAX_NOTIFICACION", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_FAX_NOTIFICACION);
                this.columnTX_EMAIL_NOTIFICACION = new global::System.Data.DataColumn("TX_EMAIL_NOTIFICACION", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_EMAIL_NOTIFICACION);
                this.columnTX_TITULO_INVERSION = new global::System.Data.DataColumn("TX_TITULO_INVERSION", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_TITULO_INVERSION);
                this.columnCD_SECTOR = new global::System.Data.DataColumn("CD_SECTOR", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCD_SECTOR);
                this.columnCD_PROVINCIA_INV = new global::System.Data.DataColumn("CD_PROVINCIA_INV", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCD_PROVINCIA_INV);
                this.columnCD_MUNICIPIO_INV = new global::System.Data.DataColumn("CD_MUNICIPIO_INV", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCD_MUNICIPIO_INV);
                this.columnnRIA = new global::System.Data.DataColumn("nRIA", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnRIA);
                this.columnNU_IMPORTE_SOLICITADO = new global::System.Data.DataColumn("NU_IMPORTE_SOLICITADO", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNU_IMPORTE_SOLICITADO);
                this.columnNU_PORCENTAJE_SOLICITADO = new global::System.Data.DataColumn("NU_PORCENTAJE_SOLICITADO", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNU_PORCENTAJE_SOLICITADO);
                this.columnTX_LOCALIDAD = new global::System.Data.DataColumn("TX_LOCALIDAD", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_LOCALIDAD);
                this.columnTX_LOCALIDAD_REP = new global::System.Data.DataColumn("TX_LOCALIDAD_REP", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_LOCALIDAD_REP);
                this.columnTX_LOCALIDAD_INV = new global::System.Data.DataColumn("TX_LOCALIDAD_INV", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTX_LOCALIDAD_INV);
                // The true argument marks this constraint as the primary key. That sets the
                // table's PrimaryKey to ID_SOLICITUD and is what makes FindByID_SOLICITUD work.
                // The constraint's name is the key's name in the written schema.
                this.Constraints.Add(new global::System.Data.UniqueConstraint("dsSolInicioInvKey1", new global::System.Data.DataColumn[] {
                                this.columnID_SOLICITUD}, true));
                // With AllowDBNull false, a row whose ID_SOLICITUD is still DBNull, as a new row's
                // is, cannot be added. The ID must be set first.
                this.columnID_SOLICITUD.AllowDBNull = false;
                // Keeps the column's own Unique flag consistent with the key constraint added
                // above.
                this.columnID_SOLICITUD.Unique = true;
            }
            
            /// <summary>
            /// Returns a detached typed row with every column at its default, which is DBNull here
            /// since no defaults are set. Fill at least ID_SOLICITUD, then pass the row to the
            /// single-row add method.
            /// </summary>
            public PATCD_SOLICITUDES_INICIO_INVRow NewPATCD_SOLICITUDES_INICIO_INVRow() {
                return ((PATCD_SOLICITUDES_INICIO_INVRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Invoked whenever this table creates a row. It makes every row the typed class, which
            /// the casts in the indexer, in Find and in the event overrides depend on.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new PATCD_SOLICITUDES_INICIO_INVRow(builder);
            }
            
            /// <summary>
            /// Reports the typed row class to the base table, which uses it when creating row
            /// arrays, such as those returned by Select.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(PATCD_SOLICITUDES_INICIO_INVRow);
            }
            
            /// <summary>
            /// The base call comes first, so handlers on the plain RowChanged event run before the
            /// typed ones. The typed event is raised only when it has subscribers.
            /// </summary>
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                // The cast of e.Row holds because NewRowFromBuilder makes every row of this table
                // the typed class.
                if ((this.PATCD_SOLICITUDES_INICIO_INVRowChanged != null)) {
                    this.PATCD_SOLICITUDES_INICIO_INVRowChanged(this, new PATCD_SOLICITUDES_INICIO_INVRowChangeEvent(((PATCD_SOLICITUDES_INICIO_INVRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Same order for the before-change event. A handler on the base RowChanging event that
            /// throws stops the change before any typed handler runs.
            /// </summary>
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.PATCD_SOLICITUDES_INICIO_INVRowChanging != null)) {
                    this.PATCD_SOLICITUDES_INICIO_INVRowChanging(this, new PATCD_SOLICITUDES_INICIO_INVRowChangeEvent(((PATCD_SOLICITUDES_INICIO_INVRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Raised after a row was deleted. Its current values can no longer be read in the
            /// Deleted state, so the typed getters on e.Row throw DeletedRowInaccessibleException.
            /// </summary>
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.PATCD_SOLICITUDES_INICIO_INVRowDeleted != null)) {
                    this.PATCD_SOLICITUDES_INICIO_INVRowDeleted(this, new PATCD_SOLICITUDES_INICIO_INVRowChangeEvent(((PATCD_SOLICITUDES_INICIO_INVRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Raised before the delete takes effect, while the row's values can still be read
            /// through the typed getters.
            /// </summary>
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.PATCD_SOLICITUDES_INICIO_INVRowDeleting != null)) {
                    this.PATCD_SOLICITUDES_INICIO_INVRowDeleting(this, new PATCD_SOLICITUDES_INICIO_INVRowChangeEvent(((PATCD_SOLICITUDES_INICIO_INVRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Rows.Remove takes the row out entirely instead of marking it Deleted. Unlike calling
            /// Delete on the row, no pending delete remains for later change tracking.
            /// </summary>
            public void RemovePATCD_SOLICITUDES_INICIO_INVRow(PATCD_SOLICITUDES_INICIO_INVRow row) {
                this.Rows.Remove(row);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.Diagnostics.DebuggerStepThrough()]
        public class PATCD_SOLICITUDES_INICIO_INVRow : global::System.Data.DataRow {
            /// <summary>
            /// Set once in the constructor from the row's Table. Every property then reaches its
            /// column through the typed table's fields, without a lookup.
            /// </summary>
            private PATCD_SOLICITUDES_INICIO_INVDataTable tablePATCD_SOLICITUDES_INICIO_INV;

            /// <summary>
            /// Only NewRowFromBuilder creates these rows, passing the builder the base table
            /// supplies. The row's Table is already set at this point, which the cast below relies
            /// on.
            /// </summary>
            internal PATCD_SOLICITUDES_INICIO_INVRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tablePATCD_SOLICITUDES_INICIO_INV = ((PATCD_SOLICITUDES_INICIO_INVDataTable)(this.Table));
            }
            
            /// <summary>
            /// Read with a direct cast and no StrongTypingException wrapping, since the column is
            /// declared non-null.
            /// </summary>
            public int ID_SOLICITUD {
                get {
                    return ((int)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.ID_SOLICITUDColumn]));
                }
                // On an attached row, while constraints are enforced, setting an ID already used
                // by another row throws ConstraintException. A successful write raises the typed
                // change events.
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.ID_SOLICITUDColumn] = value;
                }
            }
            
            /// <summary>
            /// Pattern for every nullable column below. The cell is unboxed with an exact cast; a
            /// DBNull cell makes that cast throw InvalidCastException, which is rethrown as
            /// StrongTypingException. Call IsCD_TIPO_SOLICITUDNull first when the value may be
            /// missing.
            /// </summary>
            public short CD_TIPO_SOLICITUD {
                get {
                    try {
                        return ((short)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_TIPO_SOLICITUDColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The message says the value is DBNull, and the original
                        // InvalidCastException stays reachable as the inner exception.
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                // Writes through the row indexer. On a row already in the table and outside
                // BeginEdit, the write raises the typed RowChanging and RowChanged events with
                // action Change.
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_TIPO_SOLICITUDColumn] = value;
                }
            }
            
            public short CD_DECRETO {
                get {
                    try {
                        return ((short)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_DECRETOColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_DECRETOColumn] = value;
                }
            }
            
            /// <summary>
            /// The same rule holds for string columns. DBNull is not a string, so the reference
            /// cast fails and is rethrown, and the getter returns a string or throws rather than
            /// returning null for an empty cell.
            /// </summary>
            public string TX_NOMBRE_SOLICITANTE {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_NOMBRE_SOLICITANTEColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_NOMBRE_SOLICITANTEColumn] = value;
                }
            }

            public string TX_CIFNIF_SOLICITANTE {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_CIFNIF_SOLICITANTEColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_CIFNIF_SOLICITANTEColumn] = value;
                }
            }
            
            public string TX_DOMICILIO_SOCIAL {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_DOMICILIO_SOCIALColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_DOMICILIO_SOCIALColumn] = value;
                }
            }
            
            /// <summary>
            /// The short properties take and return short, so a stored code must lie between -32768
            /// and 32767. For example, 40000 cannot be passed to this setter at all.
            /// </summary>
            public short CD_PROVINCIA {
                get {
                    try {
                        return ((short)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_PROVINCIAColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_PROVINCIAColumn] = value;
                }
            }
            
            public short CD_MUNICIPIO {
                get {
                    try {
                        return ((short)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_MUNICIPIOColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_MUNICIPIOColumn] = value;
                }
            }
            
            /// <summary>
            /// The column is an int, so leading zeros are not kept. Writing 8001 reads back as
            /// 8001, and a text form such as "08001" has to be produced by the caller's own
            /// formatting.
            /// </summary>
            public int NU_POSTAL_SOLICITANTE {
                get {
                    try {
                        return ((int)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.NU_POSTAL_SOLICITANTEColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.NU_POSTAL_SOLICITANTEColumn] = value;
                }
            }
            
            public string TX_TELEFONO_SOLICITANTE {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_TELEFONO_SOLICITANTEColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_TELEFONO_SOLICITANTEColumn] = value;
                }
            }
            
            public string TX_FAX_SOLICITANTE {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_FAX_SOLICITANTEColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_FAX_SOLICITANTEColumn] = value;
                }
            }
            
            public string TX_EMAIL_SOLICITANTE {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_EMAIL_SOLICITANTEColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_EMAIL_SOLICITANTEColumn] = value;
                }
            }
            
            public string TX_APELLIDO1_REP {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_APELLIDO1_REPColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_APELLIDO1_REPColumn] = value;
                }
            }
            
            public string TX_APELLIDO2_REP {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_APELLIDO2_REPColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_APELLIDO2_REPColumn] = value;
                }
            }
            
            public string TX_NOMBRE_REP {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_NOMBRE_REPColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_NOMBRE_REPColumn] = value;
                }
            }
            
            public string TX_CIFNIF_REP {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_CIFNIF_REPColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_CIFNIF_REPColumn] = value;
                }
            }
            
            public string TX_CARGO_REP {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_CARGO_REPColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_CARGO_REPColumn] = value;
                }
            }
            
            public string TX_DOMICILIO_NOTIFICACION {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_DOMICILIO_NOTIFICACIONColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_DOMICILIO_NOTIFICACIONColumn] = value;
                }
            }
            
            public short CD_PROVINCIA_REP {
                get {
                    try {
                        return ((short)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_PROVINCIA_REPColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_PROVINCIA_REPColumn] = value;
                }
            }
            
            public short CD_MUNICIPIO_REP {
                get {
                    try {
                        return ((short)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_MUNICIPIO_REPColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_MUNICIPIO_REPColumn] = value;
                }
            }
            
            /// <summary>
            /// Same int storage as the other NU_POSTAL column, with its own null check through
            /// IsNU_POSTAL_NOTNull.
            /// </summary>
            public int NU_POSTAL_NOT {
                get {
                    try {
                        return ((int)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.NU_POSTAL_NOTColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.NU_POSTAL_NOTColumn] = value;
                }
            }
            
            public string TX_TELEFONO_NOTIFICACION {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_TELEFONO_NOTIFICACIONColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_TELEFONO_NOTIFICACIONColumn] = value;
                }
            }
            
            public string TX_FAX_NOTIFICACION {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_FAX_NOTIFICACIONColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_FAX_NOTIFICACIONColumn] = value;
                }
            }
            
            public string TX_EMAIL_NOTIFICACION {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_EMAIL_NOTIFICACIONColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_EMAIL_NOTIFICACIONColumn] = value;
                }
            }
            
            public string TX_TITULO_INVERSION {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_TITULO_INVERSIONColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_TITULO_INVERSIONColumn] = value;
                }
            }
            
            public short CD_SECTOR {
                get {
                    try {
                        return ((short)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_SECTORColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_SECTORColumn] = value;
                }
            }
            
            public short CD_PROVINCIA_INV {
                get {
                    try {
                        return ((short)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_PROVINCIA_INVColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_PROVINCIA_INVColumn] = value;
                }
            }
            
            public short CD_MUNICIPIO_INV {
                get {
                    try {
                        return ((short)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_MUNICIPIO_INVColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_MUNICIPIO_INVColumn] = value;
                }
            }
            
            /// <summary>
            /// nRIA is a string column like the TX_ ones, so the same DBNull rule applies, and
            /// IsnRIANull is the check to use before reading it.
            /// </summary>
            public string nRIA {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.nRIAColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.nRIAColumn] = value;
                }
            }
            
            /// <summary>
            /// The column is a double, so decimal fractions may not be exact. For example, 0.1 +
            /// 0.2 stored here reads back as 0.30000000000000004.
            /// </summary>
            public double NU_IMPORTE_SOLICITADO {
                get {
                    try {
                        return ((double)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.NU_IMPORTE_SOLICITADOColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.NU_IMPORTE_SOLICITADOColumn] = value;
                }
            }
            
            /// <summary>
            /// No range check is applied on write. Any double, including negative values or NaN, is
            /// stored as given.
            /// </summary>
            public double NU_PORCENTAJE_SOLICITADO {
                get {
                    try {
                        return ((double)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.NU_PORCENTAJE_SOLICITADOColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.NU_PORCENTAJE_SOLICITADOColumn] = value;
                }
            }
            
            public string TX_LOCALIDAD {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_LOCALIDADColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_LOCALIDADColumn] = value;
                }
            }
            
            public string TX_LOCALIDAD_REP {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_LOCALIDAD_REPColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_LOCALIDAD_REPColumn] = value;
                }
            }
            
            public string TX_LOCALIDAD_INV {
                get {
                    try {
                        return ((string)(this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_LOCALIDAD_INVColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set {
                    this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_LOCALIDAD_INVColumn] = value;
                }
            }
            
            /// <summary>
            /// Is Null and Set Null pairs exist for every column except ID_SOLICITUD, which is
            /// non-null. IsNull reads the row's current version, so checking it before the getter
            /// avoids the StrongTypingException.
            /// </summary>
            public bool IsCD_TIPO_SOLICITUDNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.CD_TIPO_SOLICITUDColumn);
            }
            
            /// <summary>
            /// Writes DBNull into the cell. On an attached row this is a normal change and raises
            /// the typed change events.
            /// </summary>
            public void SetCD_TIPO_SOLICITUDNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_TIPO_SOLICITUDColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsCD_DECRETONull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.CD_DECRETOColumn);
            }
            
            public void SetCD_DECRETONull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_DECRETOColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_NOMBRE_SOLICITANTENull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_NOMBRE_SOLICITANTEColumn);
            }
            
            public void SetTX_NOMBRE_SOLICITANTENull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_NOMBRE_SOLICITANTEColumn] = global::System.Convert.DBNull;
            }

            public bool IsTX_CIFNIF_SOLICITANTENull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_CIFNIF_SOLICITANTEColumn);
            }
            
            public void SetTX_CIFNIF_SOLICITANTENull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_CIFNIF_SOLICITANTEColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_DOMICILIO_SOCIALNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_DOMICILIO_SOCIALColumn);
            }
            
            public void SetTX_DOMICILIO_SOCIALNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_DOMICILIO_SOCIALColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsCD_PROVINCIANull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.CD_PROVINCIAColumn);
            }
            
            public void SetCD_PROVINCIANull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_PROVINCIAColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsCD_MUNICIPIONull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.CD_MUNICIPIOColumn);
            }
            
            public void SetCD_MUNICIPIONull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_MUNICIPIOColumn] = global::System.Convert.DBNull;
            }
            
            /// <summary>
            /// For value-type columns this check is the only way to tell an empty cell from a zero,
            /// since the getter cannot return null.
            /// </summary>
            public bool IsNU_POSTAL_SOLICITANTENull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.NU_POSTAL_SOLICITANTEColumn);
            }
            
            public void SetNU_POSTAL_SOLICITANTENull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.NU_POSTAL_SOLICITANTEColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_TELEFONO_SOLICITANTENull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_TELEFONO_SOLICITANTEColumn);
            }
            
            public void SetTX_TELEFONO_SOLICITANTENull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_TELEFONO_SOLICITANTEColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_FAX_SOLICITANTENull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_FAX_SOLICITANTEColumn);
            }
            
            public void SetTX_FAX_SOLICITANTENull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_FAX_SOLICITANTEColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_EMAIL_SOLICITANTENull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_EMAIL_SOLICITANTEColumn);
            }
            
            public void SetTX_EMAIL_SOLICITANTENull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_EMAIL_SOLICITANTEColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_APELLIDO1_REPNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_APELLIDO1_REPColumn);
            }
            
            public void SetTX_APELLIDO1_REPNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_APELLIDO1_REPColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_APELLIDO2_REPNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_APELLIDO2_REPColumn);
            }
            
            public void SetTX_APELLIDO2_REPNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_APELLIDO2_REPColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_NOMBRE_REPNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_NOMBRE_REPColumn);
            }
            
            public void SetTX_NOMBRE_REPNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_NOMBRE_REPColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_CIFNIF_REPNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_CIFNIF_REPColumn);
            }
            
            public void SetTX_CIFNIF_REPNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_CIFNIF_REPColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_CARGO_REPNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_CARGO_REPColumn);
            }
            
            public void SetTX_CARGO_REPNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_CARGO_REPColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_DOMICILIO_NOTIFICACIONNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_DOMICILIO_NOTIFICACIONColumn);
            }
            
            public void SetTX_DOMICILIO_NOTIFICACIONNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_DOMICILIO_NOTIFICACIONColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsCD_PROVINCIA_REPNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.CD_PROVINCIA_REPColumn);
            }
            
            public void SetCD_PROVINCIA_REPNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_PROVINCIA_REPColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsCD_MUNICIPIO_REPNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.CD_MUNICIPIO_REPColumn);
            }
            
            public void SetCD_MUNICIPIO_REPNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_MUNICIPIO_REPColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsNU_POSTAL_NOTNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.NU_POSTAL_NOTColumn);
            }
            
            public void SetNU_POSTAL_NOTNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.NU_POSTAL_NOTColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_TELEFONO_NOTIFICACIONNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_TELEFONO_NOTIFICACIONColumn);
            }
            
            public void SetTX_TELEFONO_NOTIFICACIONNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_TELEFONO_NOTIFICACIONColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_FAX_NOTIFICACIONNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_FAX_NOTIFICACIONColumn);
            }
            
            public void SetTX_FAX_NOTIFICACIONNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_FAX_NOTIFICACIONColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_EMAIL_NOTIFICACIONNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_EMAIL_NOTIFICACIONColumn);
            }
            
            public void SetTX_EMAIL_NOTIFICACIONNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_EMAIL_NOTIFICACIONColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_TITULO_INVERSIONNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_TITULO_INVERSIONColumn);
            }
            
            public void SetTX_TITULO_INVERSIONNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_TITULO_INVERSIONColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsCD_SECTORNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.CD_SECTORColumn);
            }
            
            public void SetCD_SECTORNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_SECTORColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsCD_PROVINCIA_INVNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.CD_PROVINCIA_INVColumn);
            }
            
            public void SetCD_PROVINCIA_INVNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_PROVINCIA_INVColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsCD_MUNICIPIO_INVNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.CD_MUNICIPIO_INVColumn);
            }
            
            public void SetCD_MUNICIPIO_INVNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.CD_MUNICIPIO_INVColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsnRIANull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.nRIAColumn);
            }
            
            public void SetnRIANull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.nRIAColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsNU_IMPORTE_SOLICITADONull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.NU_IMPORTE_SOLICITADOColumn);
            }
            
            public void SetNU_IMPORTE_SOLICITADONull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.NU_IMPORTE_SOLICITADOColumn] = global::System.Convert.DBNull;
            }
            
            /// <summary>
            /// Clearing this cell leaves NU_IMPORTE_SOLICITADO untouched. No code here links the
            /// two columns.
            /// </summary>
            public bool IsNU_PORCENTAJE_SOLICITADONull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.NU_PORCENTAJE_SOLICITADOColumn);
            }
            
            public void SetNU_PORCENTAJE_SOLICITADONull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.NU_PORCENTAJE_SOLICITADOColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_LOCALIDADNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_LOCALIDADColumn);
            }
            
            public void SetTX_LOCALIDADNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_LOCALIDADColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_LOCALIDAD_REPNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_LOCALIDAD_REPColumn);
            }
            
            public void SetTX_LOCALIDAD_REPNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_LOCALIDAD_REPColumn] = global::System.Convert.DBNull;
            }
            
            public bool IsTX_LOCALIDAD_INVNull() {
                return this.IsNull(this.tablePATCD_SOLICITUDES_INICIO_INV.TX_LOCALIDAD_INVColumn);
            }
            
            /// <summary>
            /// Clears the last column in InitClass order. A cleared cell makes the TX_LOCALIDAD_INV
            /// getter throw until a value is set again.
            /// </summary>
            public void SetTX_LOCALIDAD_INVNull() {
                this[this.tablePATCD_SOLICITUDES_INICIO_INV.TX_LOCALIDAD_INVColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Row event argument class.
        ///</summary>
        [global::System.Diagnostics.DebuggerStepThrough()]
        public class PATCD_SOLICITUDES_INICIO_INVRowChangeEvent : global::System.EventArgs {
            /// <summary>
            /// The row and the action are fixed at construction and exposed only through read-only
            /// properties.
            /// </summary>
            private PATCD_SOLICITUDES_INICIO_INVRow eventRow;

            private global::System.Data.DataRowAction eventAction;

            /// <summary>
            /// Built by each OnRow override from the base event's row and action: for example, Add
            /// for a new row, Change for an edited cell and Delete for a removal.
            /// </summary>
            public PATCD_SOLICITUDES_INICIO_INVRowChangeEvent(PATCD_SOLICITUDES_INICIO_INVRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            public PATCD_SOLICITUDES_INICIO_INVRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            /// <summary>
            /// The same argument class serves all four typed events, so the action tells handlers
            /// which kind of change they are seeing.
            /// </summary>
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
    }
}
