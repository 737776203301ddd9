/*
 * Defines a strongly typed ADO.NET DataSet that holds one table, PATCD_INFO_ECONOMICA, keyed by
 * the integer column ID_SOLICITUD, with typed table, row, delegate and event-argument classes
 * nested inside it. The dataset builds its default schema in InitClass. It can also rebuild the
 * schema from an XML schema string during binary deserialization, or from XML during XmlSerializer
 * reading. Each of these paths must end with InitVars, which repoints the cached table field and
 * the table's cached column fields at the live objects. The typed row reads and writes cells only
 * through those cached column fields, so a schema change that skips InitVars leaves the accessors
 * working on stale or null columns. Typed getters turn a DBNull cell into StrongTypingException,
 * so callers test the matching Is...Null method first.
 */
namespace BOL
{
    using System;
    using System.Collections;
    using System.ComponentModel;
    using System.Data;
    using System.Diagnostics;
    using System.Globalization;
    using System.IO;
    using System.Runtime.CompilerServices;
    using System.Runtime.Serialization;
    using System.Xml;
    using System.Xml.Schema;
    using Microsoft.VisualBasic.CompilerServices;

    /// <summary>
    /// Serializable pairs with the protected (SerializationInfo, StreamingContext) constructor
    /// below, which binary deserialization calls to rebuild an instance. DebuggerStepThrough makes
    /// the debugger step over these members.
    /// </summary>
    [Serializable, ToolboxItem(true), DesignerCategory("code"), DebuggerStepThrough]
    public class dsInfoEconomica : DataSet
    {
        /// <summary>
        /// Cached reference to the table named PATCD_INFO_ECONOMICA inside base.Tables. InitClass
        /// and InitVars set it. It becomes null after that table is removed, or when deserialized
        /// or XML input has no such table, so the PATCD_INFO_ECONOMICA property can return null.
        /// </summary>
        private PATCD_INFO_ECONOMICADataTable tablePATCD_INFO_ECONOMICA;

        /// <summary>
        /// Constructor for new, empty instances. It creates the default schema, then subscribes
        /// SchemaChanged so that later removals from the Tables or Relations collections rebind the
        /// cached table field.
        /// </summary>
        public dsInfoEconomica()
        {
            this.InitClass();
            // One handler instance serves both collections; SchemaChanged ignores the sender and
            // reacts only to the action kind.
            CollectionChangeEventHandler handler = new CollectionChangeEventHandler(this.SchemaChanged);
            base.Tables.CollectionChanged += handler;
            base.Relations.CollectionChanged += handler;
        }

        /// <summary>
        /// Binary deserialization constructor. It reads the schema string stored under "XmlSchema";
        /// SerializationInfo.GetValue throws SerializationException when that entry is absent, and
        /// a null string falls back to the default InitClass schema in the else branch.
        /// </summary>
        protected dsInfoEconomica(SerializationInfo info, StreamingContext context)
        {
            string attribute = StringType.FromObject(info.GetValue("XmlSchema", typeof(string)));
            if (attribute != null)
            {
                // The schema is parsed into a plain DataSet first, so this instance can add a
                // table of the typed class and then receive that table's columns and constraints
                // through Merge.
                DataSet @this = new DataSet();
                @this.ReadXmlSchema(new XmlTextReader(new StringReader(attribute)));
                if (@this.Tables["PATCD_INFO_ECONOMICA"] != null)
                {
                    // The typed table constructor copies only table-level settings such as locale
                    // and prefix. Its columns arrive from the Merge below, which is why InitVars
                    // must follow before any typed column accessor is used.
                    base.Tables.Add(new PATCD_INFO_ECONOMICADataTable(@this.Tables["PATCD_INFO_ECONOMICA"]));
                }
                // Dataset-level settings come from the parsed schema rather than from InitClass,
                // so values written by the serializing instance, such as a changed locale or
                // EnforceConstraints, are restored as they were.
                base.DataSetName = @this.DataSetName;
                base.Prefix = @this.Prefix;
                base.Namespace = @this.Namespace;
                base.Locale = @this.Locale;
                base.CaseSensitive = @this.CaseSensitive;
                base.EnforceConstraints = @this.EnforceConstraints;
                // MissingSchemaAction.Add lets Merge create the columns and constraints that exist
                // in the parsed schema but not yet in the empty typed table. The second argument,
                // false, means preserveChanges is off; the parsed dataset carries schema only, so
                // no rows move here.
                this.Merge(@this, false, MissingSchemaAction.Add);
                // Binds the cached table field and its column fields to the objects Merge just
                // created. Without this call the field would still be null, because nothing in
                // this branch assigned it.
                this.InitVars();
            }
            else
            {
                // No schema string was stored, so the instance gets the same default schema as one
                // built by the public constructor.
                this.InitClass();
            }
            // GetSerializationData is the DataSet hook that loads the row data carried in the
            // serialization info into the tables already in place. The schema must be complete
            // before this call, so it comes after both branches.
            this.GetSerializationData(info, context);
            // Subscribed only after the schema and data exist, matching the public constructor.
            CollectionChangeEventHandler handler = new CollectionChangeEventHandler(this.SchemaChanged);
            base.Tables.CollectionChanged += handler;
            base.Relations.CollectionChanged += handler;
        }

        /// <summary>
        /// Returns a copy with the same schema and no rows. base.Clone yields an instance of this
        /// runtime type whose tables are new objects, so the copy's cached field must be rebound
        /// with InitVars; otherwise it would keep pointing at a table built by the copy's own
        /// constructor rather than the one in its Tables collection.
        /// </summary>
        public override DataSet Clone()
        {
            dsInfoEconomica @this = (dsInfoEconomica) base.Clone();
            @this.InitVars();
            return @this;
        }

        /// <summary>
        /// Rebinds the cached table field by looking the table up by name, then lets the table
        /// rebind its column fields. Every path in this class that replaces tables calls it:
        /// deserialization, ReadXmlSerializable, Clone and SchemaChanged. A missing table gives
        /// null and skips column binding. A table of that name that is not the typed class makes
        /// the cast throw InvalidCastException.
        /// </summary>
        internal void InitVars()
        {
            this.tablePATCD_INFO_ECONOMICA = (PATCD_INFO_ECONOMICADataTable) base.Tables["PATCD_INFO_ECONOMICA"];
            if (this.tablePATCD_INFO_ECONOMICA != null)
            {
                this.tablePATCD_INFO_ECONOMICA.InitVars();
            }
        }

        /// <summary>
        /// Default schema. It fixes the dataset name, prefix, namespace, locale, case sensitivity
        /// and constraint checking, then adds a new typed table whose own InitClass creates the
        /// columns and the primary key.
        /// </summary>
        private void InitClass()
        {
            base.DataSetName = "dsInfoEconomica";
            base.Prefix = "";
            base.Namespace = "http://tempuri.org/dsInfoEconomica.xsd";
            // The en-US culture is fixed here regardless of the machine culture. Tables that do
            // not set their own locale inherit it for string comparison and sorting.
            base.Locale = new CultureInfo("en-US");
            // Case-insensitive comparison means string lookups and sorts in the table treat, for
            // example, "ab" and "AB" as equal.
            base.CaseSensitive = false;
            // With constraints enforced, the unique primary key on ID_SOLICITUD is checked
            // whenever a row is added or its key is changed, so a duplicate ID throws
            // ConstraintException at that point, not later.
            base.EnforceConstraints = true;
            this.tablePATCD_INFO_ECONOMICA = new PATCD_INFO_ECONOMICADataTable();
            base.Tables.Add(this.tablePATCD_INFO_ECONOMICA);
        }

        /// <summary>
        /// Supplies the schema for XML serialization. It writes this dataset's current schema into
        /// memory and parses it back as an XmlSchema object, so the result always reflects the live
        /// tables rather than a stored copy.
        /// </summary>
        protected override XmlSchema GetSchemaSerializable()
        {
            MemoryStream @this = new MemoryStream();
            // A null encoding makes XmlTextWriter write UTF-8 into the memory stream.
            this.WriteXmlSchema(new XmlTextWriter(@this, null));
            // The write leaves the stream position at its end; rewinding to 0 lets the reader
            // start at the first byte instead of reading nothing.
            @this.Position = 0L;
            return XmlSchema.Read(new XmlTextReader(@this), null);
        }

        /// <summary>
        /// Rebuilds the dataset from XML read by XmlSerializer. Reset drops all existing tables,
        /// relations and rows, including the table built by InitClass. This leaves the cached field
        /// pointing at a detached table until InitVars runs at the end.
        /// </summary>
        protected override void ReadXmlSerializable(XmlReader reader)
        {
            this.Reset();
            DataSet @this = new DataSet();
            // ReadXml loads both schema and rows into the plain dataset. The typed table is then
            // built from that dataset's table settings, and Merge below brings the columns and the
            // rows across.
            @this.ReadXml(reader);
            // When the XML has no table with this name, no typed table is added and InitVars later
            // sets the cached field to null. Tables with other names are still added by Merge as
            // plain DataTables, which the typed members ignore.
            if (@this.Tables["PATCD_INFO_ECONOMICA"] != null)
            {
                base.Tables.Add(new PATCD_INFO_ECONOMICADataTable(@this.Tables["PATCD_INFO_ECONOMICA"]));
            }
            // As in the deserialization constructor, dataset settings come from what was read, so
            // the XML decides the locale, namespace and constraint checking.
            base.DataSetName = @this.DataSetName;
            base.Prefix = @this.Prefix;
            base.Namespace = @this.Namespace;
            base.Locale = @this.Locale;
            base.CaseSensitive = @this.CaseSensitive;
            base.EnforceConstraints = @this.EnforceConstraints;
            // Unlike the deserialization constructor, this Merge carries rows as well as schema,
            // because ReadXml above loaded data into the plain dataset.
            this.Merge(@this, false, MissingSchemaAction.Add);
            // Must come last, once the typed table holds its merged columns; otherwise the column
            // fields would stay null.
            this.InitVars();
        }

        /// <summary>
        /// Runs InitVars only when a table or relation is removed. After removal of the typed
        /// table, the PATCD_INFO_ECONOMICA property then returns null instead of a detached table.
        /// Additions are ignored because each path in this class that adds tables calls InitVars
        /// itself.
        /// </summary>
        private void SchemaChanged(object sender, CollectionChangeEventArgs e)
        {
            if (e.Action == CollectionChangeAction.Remove)
            {
                this.InitVars();
            }
        }

        /// <summary>
        /// Returning false tells the designer not to write out the PATCD_INFO_ECONOMICA property's
        /// content; the table is recreated by InitClass whenever the dataset is constructed.
        /// </summary>
        private bool ShouldSerializePATCD_INFO_ECONOMICA()
        {
            return false;
        }

        /// <summary>
        /// Relations are not written by the designer either; this dataset defines none in
        /// InitClass.
        /// </summary>
        protected override bool ShouldSerializeRelations()
        {
            return false;
        }

        /// <summary>
        /// Keeps the designer from writing the Tables collection, which InitClass already fills, so
        /// design-time code does not add a second copy of the table.
        /// </summary>
        protected override bool ShouldSerializeTables()
        {
            return false;
        }

        /// <summary>
        /// Typed access to the single table, hidden from the property browser. It returns whatever
        /// InitVars or InitClass last bound, which can be null after the table is removed or after
        /// reading input that lacks it.
        /// </summary>
        [BrowsableAttribute(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public PATCD_INFO_ECONOMICADataTable PATCD_INFO_ECONOMICA
        {
            get
            {
                return this.tablePATCD_INFO_ECONOMICA;
            }
        }

        /// <summary>
        /// Signature of the four typed row events raised by the table; the argument carries the
        /// typed row and the DataRowAction that caused the event.
        /// </summary>
        public delegate void PATCD_INFO_ECONOMICARowChangeEventHandler(object sender, PATCD_INFO_ECONOMICARowChangeEvent e);

        /// <summary>
        /// Typed table. It creates 27 columns in a fixed order, declares ID_SOLICITUD as primary
        /// key, produces PATCD_INFO_ECONOMICARow objects for every new row, and raises typed events
        /// after the standard DataTable events. The row class reaches the cached column fields
        /// through the internal ...Column properties, so those fields must be bound by InitClass or
        /// InitVars before any row accessor runs.
        /// </summary>
        [DebuggerStepThrough]
        public class PATCD_INFO_ECONOMICADataTable : DataTable, IEnumerable
        {
            /// <summary>
            /// Backing delegates for the four events below. Each is null while no handler is
            /// attached, and the On... overrides test for null before raising.
            /// </summary>
            private PATCD_INFO_ECONOMICARowChangeEventHandler PATCD_INFO_ECONOMICARowDeletedEvent;
            private PATCD_INFO_ECONOMICARowChangeEventHandler PATCD_INFO_ECONOMICARowDeletingEvent;
            private PATCD_INFO_ECONOMICARowChangeEventHandler PATCD_INFO_ECONOMICARowChangedEvent;
            private PATCD_INFO_ECONOMICARowChangeEventHandler PATCD_INFO_ECONOMICARowChangingEvent;
            /// <summary>
            /// Column references cached by InitClass or rebound by InitVars. Their declaration
            /// order does not matter, but the order of Columns.Add in InitClass fixes each column's
            /// index, which AddPATCD_INFO_ECONOMICARow depends on.
            /// </summary>
            private DataColumn columnID_SOLICITUD;
            private DataColumn columnTX_ACTIVIDAD_INVERSION;
            private DataColumn columnTX_TITULO_INVERSION;
            private DataColumn columnLB_OBJETIVO_INVERSION;
            private DataColumn columnLB_INVERSION_PREVISTA;
            private DataColumn columnNU_AMPLIACION_CAPITAL;
            private DataColumn columnNU_BENEFICIOS;
            private DataColumn columnNU_OTROS_PROPIOS;
            private DataColumn columnNU_PRESTAMOS;
            private DataColumn columnNU_SUBVENCION_CAPITAL;
            private DataColumn columnNU_OTRAS_SUBVENCION;
            private DataColumn columnLB_RELACION_PRODUCTOR;
            private DataColumn columnNU_MESES_PERIODO3;
            private DataColumn columnNU_MESES_PERIODO2;
            private DataColumn columnNU_MESES_PERIODO1;
            private DataColumn columnLG_PROVISIONAL;
            private DataColumn columnTX_ASAMBLEA_GENERAL;
            private DataColumn columnTX_CONSEJO_RECTOR;
            private DataColumn columnTX_INTERVENTORES;
            private DataColumn columnTX_DIRECTOR;
            private DataColumn columnTX_JEFE_ADMINISTRACION;
            private DataColumn columnTX_JEFE_SECCION;
            private DataColumn columnTX_ENCARGADO_PROCESO;
            private DataColumn columnTX_ENCARGADO_MANTENIMIENTO;
            private DataColumn columnTX_PERSONAL_FABRICACION;
            private DataColumn columnFH_CIERRE_EJERCICIO_312;
            private DataColumn columnFH_CIERRE_EJERCICIO_315;

            /// <summary>
            /// Typed counterpart of RowChanged, raised after a row change is committed. The
            /// Synchronized accessors lock on the table instance, so concurrent add and remove
            /// calls on one table run one at a time while the delegate is combined or removed.
            /// </summary>
            public event PATCD_INFO_ECONOMICARowChangeEventHandler PATCD_INFO_ECONOMICARowChanged
            {
                [MethodImpl(MethodImplOptions.Synchronized)]
                add
                {
                    this.PATCD_INFO_ECONOMICARowChangedEvent = (PATCD_INFO_ECONOMICARowChangeEventHandler) Delegate.Combine(this.PATCD_INFO_ECONOMICARowChangedEvent, value);
                }
                [MethodImpl(MethodImplOptions.Synchronized)]
                remove
                {
                    this.PATCD_INFO_ECONOMICARowChangedEvent = (PATCD_INFO_ECONOMICARowChangeEventHandler) Delegate.Remove(this.PATCD_INFO_ECONOMICARowChangedEvent, value);
                }
            }

            /// <summary>
            /// Typed counterpart of RowChanging, raised before a change is committed, with the same
            /// locked add and remove.
            /// </summary>
            public event PATCD_INFO_ECONOMICARowChangeEventHandler PATCD_INFO_ECONOMICARowChanging
            {
                [MethodImpl(MethodImplOptions.Synchronized)]
                add
                {
                    this.PATCD_INFO_ECONOMICARowChangingEvent = (PATCD_INFO_ECONOMICARowChangeEventHandler) Delegate.Combine(this.PATCD_INFO_ECONOMICARowChangingEvent, value);
                }
                [MethodImpl(MethodImplOptions.Synchronized)]
                remove
                {
                    this.PATCD_INFO_ECONOMICARowChangingEvent = (PATCD_INFO_ECONOMICARowChangeEventHandler) Delegate.Remove(this.PATCD_INFO_ECONOMICARowChangingEvent, value);
                }
            }

            /// <summary>
            /// Typed counterpart of RowDeleted, raised after a row is marked deleted.
            /// </summary>
            public event PATCD_INFO_ECONOMICARowChangeEventHandler PATCD_INFO_ECONOMICARowDeleted
            {
                [MethodImpl(MethodImplOptions.Synchronized)]
                add
                {
                    this.PATCD_INFO_ECONOMICARowDeletedEvent = (PATCD_INFO_ECONOMICARowChangeEventHandler) Delegate.Combine(this.PATCD_INFO_ECONOMICARowDeletedEvent, value);
                }
                [MethodImpl(MethodImplOptions.Synchronized)]
                remove
                {
                    this.PATCD_INFO_ECONOMICARowDeletedEvent = (PATCD_INFO_ECONOMICARowChangeEventHandler) Delegate.Remove(this.PATCD_INFO_ECONOMICARowDeletedEvent, value);
                }
            }

            /// <summary>
            /// Typed counterpart of RowDeleting, raised before a row is marked deleted.
            /// </summary>
            public event PATCD_INFO_ECONOMICARowChangeEventHandler PATCD_INFO_ECONOMICARowDeleting
            {
                [MethodImpl(MethodImplOptions.Synchronized)]
                add
                {
                    this.PATCD_INFO_ECONOMICARowDeletingEvent = (PATCD_INFO_ECONOMICARowChangeEventHandler) Delegate.Combine(this.PATCD_INFO_ECONOMICARowDeletingEvent, value);
                }
                [MethodImpl(MethodImplOptions.Synchronized)]
                remove
                {
                    this.PATCD_INFO_ECONOMICARowDeletingEvent = (PATCD_INFO_ECONOMICARowChangeEventHandler) Delegate.Remove(this.PATCD_INFO_ECONOMICARowDeletingEvent, value);
                }
            }

            /// <summary>
            /// Names the table and builds its columns. The dataset's InitClass calls it, and so
            /// does CreateInstance when DataTable clones this table.
            /// </summary>
            internal PATCD_INFO_ECONOMICADataTable() : base("PATCD_INFO_ECONOMICA")
            {
                this.InitClass();
            }

            /// <summary>
            /// Copies only table-level settings from an untyped table; the columns come from a
            /// later Merge, followed by InitVars. The source table must belong to a dataset,
            /// because its dataset's settings are read for comparison; a table with no DataSet
            /// makes these reads throw NullReferenceException.
            /// </summary>
            internal PATCD_INFO_ECONOMICADataTable(DataTable table) : base(table.TableName)
            {
                // CaseSensitive, Locale and Namespace are copied only when they differ from the
                // source dataset's values. A table that matched its dataset therefore keeps
                // inheriting these settings from whichever dataset it joins, instead of having
                // them pinned.
                if (table.CaseSensitive != table.DataSet.CaseSensitive)
                {
                    this.CaseSensitive = table.CaseSensitive;
                }
                // Locales are compared by culture name with a binary, case-sensitive comparison
                // (false). For example, "en-US" and "es-ES" differ and trigger the copy, while two
                // separate CultureInfo objects both named "en-US" match and leave the locale
                // inherited.
                if (StringType.StrCmp(table.Locale.ToString(), table.DataSet.Locale.ToString(), false) != 0)
                {
                    this.Locale = table.Locale;
                }
                // Namespace uses the same name comparison; an equal namespace stays inherited from
                // the dataset.
                if (StringType.StrCmp(table.Namespace, table.DataSet.Namespace, false) != 0)
                {
                    this.Namespace = table.Namespace;
                }
                // Prefix, MinimumCapacity and DisplayExpression are copied unconditionally,
                // whatever the dataset holds.
                this.Prefix = table.Prefix;
                this.MinimumCapacity = table.MinimumCapacity;
                this.DisplayExpression = table.DisplayExpression;
            }

            /// <summary>
            /// Adds a row usually created by NewPATCD_INFO_ECONOMICARow. Rows.Add throws
            /// ArgumentException for a row that already belongs to a table, and ConstraintException
            /// if its ID_SOLICITUD duplicates an existing row.
            /// </summary>
            public void AddPATCD_INFO_ECONOMICARow(PATCD_INFO_ECONOMICARow row)
            {
                base.Rows.Add(row);
            }

            /// <summary>
            /// Builds and adds a row from all 27 values in one call. The numeric and date
            /// parameters are value types, so this overload cannot store DBNull in those columns;
            /// call the matching Set...Null methods afterwards. Adding throws ConstraintException
            /// when ID_SOLICITUD already exists in the table, and then the row is not added.
            /// </summary>
            public PATCD_INFO_ECONOMICARow AddPATCD_INFO_ECONOMICARow(int ID_SOLICITUD, string TX_ACTIVIDAD_INVERSION, string TX_TITULO_INVERSION, string LB_OBJETIVO_INVERSION, string LB_INVERSION_PREVISTA, double NU_AMPLIACION_CAPITAL, double NU_BENEFICIOS, double NU_OTROS_PROPIOS, double NU_PRESTAMOS, double NU_SUBVENCION_CAPITAL, double NU_OTRAS_SUBVENCION, string LB_RELACION_PRODUCTOR, short NU_MESES_PERIODO3, short NU_MESES_PERIODO2, short NU_MESES_PERIODO1, short LG_PROVISIONAL, string TX_ASAMBLEA_GENERAL, string TX_CONSEJO_RECTOR, string TX_INTERVENTORES, string TX_DIRECTOR, string TX_JEFE_ADMINISTRACION, string TX_JEFE_SECCION, string TX_ENCARGADO_PROCESO, string TX_ENCARGADO_MANTENIMIENTO, string TX_PERSONAL_FABRICACION, DateTime FH_CIERRE_EJERCICIO_312, DateTime FH_CIERRE_EJERCICIO_315)
            {
                // NewRow goes through NewRowFromBuilder, so the cast to the typed row holds.
                PATCD_INFO_ECONOMICARow row = (PATCD_INFO_ECONOMICARow) this.NewRow();
                // 0x1b is 27, one slot per column. Each position must equal that column's index
                // from InitClass: for example 0x10 is 16 for TX_ASAMBLEA_GENERAL and 0x19 is 25
                // for FH_CIERRE_EJERCICIO_312, the 26th column added. Reordering either side makes
                // values land in the wrong columns or fail type conversion.
                object[] objArray1 = new object[0x1b];
                objArray1[0] = ID_SOLICITUD;
                objArray1[1] = TX_ACTIVIDAD_INVERSION;
                objArray1[2] = TX_TITULO_INVERSION;
                objArray1[3] = LB_OBJETIVO_INVERSION;
                objArray1[4] = LB_INVERSION_PREVISTA;
                objArray1[5] = NU_AMPLIACION_CAPITAL;
                objArray1[6] = NU_BENEFICIOS;
                objArray1[7] = NU_OTROS_PROPIOS;
                objArray1[8] = NU_PRESTAMOS;
                objArray1[9] = NU_SUBVENCION_CAPITAL;
                objArray1[10] = NU_OTRAS_SUBVENCION;
                objArray1[11] = LB_RELACION_PRODUCTOR;
                objArray1[12] = NU_MESES_PERIODO3;
                objArray1[13] = NU_MESES_PERIODO2;
                objArray1[14] = NU_MESES_PERIODO1;
                objArray1[15] = LG_PROVISIONAL;
                objArray1[0x10] = TX_ASAMBLEA_GENERAL;
                objArray1[0x11] = TX_CONSEJO_RECTOR;
                objArray1[0x12] = TX_INTERVENTORES;
                objArray1[0x13] = TX_DIRECTOR;
                objArray1[20] = TX_JEFE_ADMINISTRACION;
                objArray1[0x15] = TX_JEFE_SECCION;
                objArray1[0x16] = TX_ENCARGADO_PROCESO;
                objArray1[0x17] = TX_ENCARGADO_MANTENIMIENTO;
                objArray1[0x18] = TX_PERSONAL_FABRICACION;
                objArray1[0x19] = FH_CIERRE_EJERCICIO_312;
                objArray1[0x1a] = FH_CIERRE_EJERCICIO_315;
                // Assigning ItemArray converts each value to its column's DataType while the row
                // is still detached. Constraints are checked only when the next line attaches it.
                row.ItemArray = objArray1;
                base.Rows.Add(row);
                return row;
            }

            /// <summary>
            /// Looks the row up through Rows.Find, which searches the primary key that InitClass
            /// declares on ID_SOLICITUD. It returns null when no row has the value; for example
            /// FindByID_SOLICITUD(42) on a table without ID 42 returns null rather than throwing.
            /// </summary>
            public PATCD_INFO_ECONOMICARow FindByID_SOLICITUD(int ID_SOLICITUD)
            {
                return (PATCD_INFO_ECONOMICARow) base.Rows.Find(new object[] { ID_SOLICITUD });
            }

            /// <summary>
            /// Enumerates Rows, so foreach over the table yields its rows, each a
            /// PATCD_INFO_ECONOMICARow, as objects.
            /// </summary>
            public IEnumerator GetEnumerator()
            {
                return this.Rows.GetEnumerator();
            }

            /// <summary>
            /// Copies structure without rows. base.Clone creates the copy through CreateInstance
            /// and then copies the current columns into it, so InitVars rebinds the copy's column
            /// fields to its own columns instead of this table's.
            /// </summary>
            public override DataTable Clone()
            {
                PATCD_INFO_ECONOMICADataTable @this = (PATCD_INFO_ECONOMICADataTable) base.Clone();
                @this.InitVars();
                return @this;
            }

            /// <summary>
            /// Makes DataTable's clone and copy operations produce this typed class rather than a
            /// plain DataTable.
            /// </summary>
            protected override DataTable CreateInstance()
            {
                return new PATCD_INFO_ECONOMICADataTable();
            }

            /// <summary>
            /// Rebinds every column field by name lookup in the current Columns collection. A
            /// column missing from the schema, for instance after reading XML without it, leaves
            /// its field null.
            /// </summary>
            internal void InitVars()
            {
                this.columnID_SOLICITUD = base.Columns["ID_SOLICITUD"];
                this.columnTX_ACTIVIDAD_INVERSION = base.Columns["TX_ACTIVIDAD_INVERSION"];
                this.columnTX_TITULO_INVERSION = base.Columns["TX_TITULO_INVERSION"];
                this.columnLB_OBJETIVO_INVERSION = base.Columns["LB_OBJETIVO_INVERSION"];
                this.columnLB_INVERSION_PREVISTA = base.Columns["LB_INVERSION_PREVISTA"];
                this.columnNU_AMPLIACION_CAPITAL = base.Columns["NU_AMPLIACION_CAPITAL"];
                this.columnNU_BENEFICIOS = base.Columns["NU_BENEFICIOS"];
                this.columnNU_OTROS_PROPIOS = base.Columns["NU_OTROS_PROPIOS"];
                this.columnNU_PRESTAMOS = base.Columns["NU_PRESTAMOS"];
                this.columnNU_SUBVENCION_CAPITAL = base.Columns["NU_SUBVENCION_CAPITAL"];
                this.columnNU_OTRAS_SUBVENCION = base.Columns["NU_OTRAS_SUBVENCION"];
                this.columnLB_RELACION_PRODUCTOR = base.Columns["LB_RELACION_PRODUCTOR"];
                this.columnNU_MESES_PERIODO3 = base.Columns["NU_MESES_PERIODO3"];
                this.columnNU_MESES_PERIODO2 = base.Columns["NU_MESES_PERIODO2"];
                this.columnNU_MESES_PERIODO1 = base.Columns["NU_MESES_PERIODO1"];
                this.columnLG_PROVISIONAL = base.Columns["LG_PROVISIONAL"];
                this.columnTX_ASAMBLEA_GENERAL = base.Columns["TX_ASAMBLEA_GENERAL"];
                this.columnTX_CONSEJO_RECTOR = base.Columns["TX_CONSEJO_RECTOR"];
                this.columnTX_INTERVENTORES = base.Columns["TX_INTERVENTORES"];
                this.columnTX_DIRECTOR = base.Columns["TX_DIRECTOR"];
                this.columnTX_JEFE_ADMINISTRACION = base.Columns["TX_JEFE_ADMINISTRACION"];
                this.columnTX_JEFE_SECCION = base.Columns["TX_JEFE_SECCION"];
                this.columnTX_ENCARGADO_PROCESO = base.Columns["TX_ENCARGADO_PROCESO"];
                this.columnTX_ENCARGADO_MANTENIMIENTO = base.Columns["TX_ENCARGADO_MANTENIMIENTO"];
                this.columnTX_PERSONAL_FABRICACION = base.Columns["TX_PERSONAL_FABRICACION"];
                this.columnFH_CIERRE_EJERCICIO_312 = base.Columns["FH_CIERRE_EJERCICIO_312"];
                this.columnFH_CIERRE_EJERCICIO_315 = base.Columns["FH_CIERRE_EJERCICIO_315"];
            }

            /// <summary>
            /// Creates the columns in a fixed order, so they take indexes 0 to 26, then adds the
            /// key constraint. The column fields are assigned as each column is created, so no
            /// InitVars call is needed after this path.
            /// </summary>
            private void InitClass()
            {
                // Each column maps to an XML element. Only ID_SOLICITUD is made non-null below;
                // every other column accepts DBNull, which is why the row class offers Is...Null
                // and Set...Null for each of them but not for ID_SOLICITUD.
                this.columnID_SOLICITUD = new DataColumn("ID_SOLICITUD", typeof(int), null, MappingType.Element);
                base.Columns.Add(this.columnID_SOLICITUD);
                this.columnTX_ACTIVIDAD_INVERSION = new DataColumn("TX_ACTIVIDAD_INVERSION", typeof(string), null, MappingType.Element);
                base.Columns.Add(this.columnTX_ACTIVIDAD_INVERSION);
                this.columnTX_TITULO_INVERSION = new DataColumn("TX_TITULO_INVERSION", typeof(string), null, MappingType.Element);
                base.Columns.Add(this.columnTX_TITULO_INVERSION);
                this.columnLB_OBJETIVO_INVERSION = new DataColumn("LB_OBJETIVO_INVERSION", typeof(string), null, MappingType.Element);
                base.Columns.Add(this.columnLB_OBJETIVO_INVERSION);
                this.columnLB_INVERSION_PREVISTA = new DataColumn("LB_INVERSION_PREVISTA", typeof(string), null, MappingType.Element);
                base.Columns.Add(this.columnLB_INVERSION_PREVISTA);
                this.columnNU_AMPLIACION_CAPITAL = new DataColumn("NU_AMPLIACION_CAPITAL", typeof(double), null, MappingType.Element);
                base.Columns.Add(this.columnNU_AMPLIACION_CAPITAL);
                this.columnNU_BENEFICIOS = new DataColumn("NU_BENEFICIOS", typeof(double), null, MappingType.Element);
                base.Columns.Add(this.columnNU_BENEFICIOS);
                this.columnNU_OTROS_PROPIOS = new DataColumn("NU_OTROS_PROPIOS", typeof(double), null, MappingType.Element);
                base.Columns.Add(this.columnNU_OTROS_PROPIOS);
                this.columnNU_PRESTAMOS = new DataColumn("NU_PRESTAMOS", typeof(double), null, MappingType.Element);
                base.Columns.Add(this.columnNU_PRESTAMOS);
                this.columnNU_SUBVENCION_CAPITAL = new DataColumn("NU_SUBVENCION_CAPITAL", typeof(double), null, MappingType.Element);
                base.Columns.Add(this.columnNU_SUBVENCION_CAPITAL);
                this.columnNU_OTRAS_SUBVENCION = new DataColumn("NU_OTRAS_SUBVENCION", typeof(double), null, MappingType.Element);
                base.Columns.Add(this.columnNU_OTRAS_SUBVENCION);
                this.columnLB_RELACION_PRODUCTOR = new DataColumn("LB_RELACION_PRODUCTOR", typeof(string), null, MappingType.Element);
                base.Columns.Add(this.columnLB_RELACION_PRODUCTOR);
                this.columnNU_MESES_PERIODO3 = new DataColumn("NU_MESES_PERIODO3", typeof(short), null, MappingType.Element);
                base.Columns.Add(this.columnNU_MESES_PERIODO3);
                this.columnNU_MESES_PERIODO2 = new DataColumn("NU_MESES_PERIODO2", typeof(short), null, MappingType.Element);
                base.Columns.Add(this.columnNU_MESES_PERIODO2);
                this.columnNU_MESES_PERIODO1 = new DataColumn("NU_MESES_PERIODO1", typeof(short), null, MappingType.Element);
                base.Columns.Add(this.columnNU_MESES_PERIODO1);
                this.columnLG_PROVISIONAL = new DataColumn("LG_PROVISIONAL", typeof(short), null, MappingType.Element);
                base.Columns.Add(this.columnLG_PROVISIONAL);
                this.columnTX_ASAMBLEA_GENERAL = new DataColumn("TX_ASAMBLEA_GENERAL", typeof(string), null, MappingType.Element);
                base.Columns.Add(this.columnTX_ASAMBLEA_GENERAL);
                this.columnTX_CONSEJO_RECTOR = new DataColumn("TX_CONSEJO_RECTOR", typeof(string), null, MappingType.Element);
                base.Columns.Add(this.columnTX_CONSEJO_RECTOR);
                this.columnTX_INTERVENTORES = new DataColumn("TX_INTERVENTORES", typeof(string), null, MappingType.Element);
                base.Columns.Add(this.columnTX_INTERVENTORES);
                this.columnTX_DIRECTOR = new DataColumn("TX_DIRECTOR", typeof(string), null, MappingType.Element);
                base.Columns.Add(this.columnTX_DIRECTOR);
                this.columnTX_JEFE_ADMINISTRACION = new DataColumn("TX_JEFE_ADMINISTRACION", typeof(string), null, MappingType.Element);
                base.Columns.Add(this.columnTX_JEFE_ADMINISTRACION);
                this.columnTX_JEFE_SECCION = new DataColumn("TX_JEFE_SECCION", typeof(string), null, MappingType.Element);
                base.Columns.Add(this.columnTX_JEFE_SECCION);
                this.columnTX_ENCARGADO_PROCESO = new DataColumn("TX_ENCARGADO_PROCESO", typeof(string), null, MappingType.Element);
                base.Columns.Add(this.columnTX_ENCARGADO_PROCESO);
                this.columnTX_ENCARGADO_MANTENIMIENTO = new DataColumn("TX_ENCARGADO_MANTENIMIENTO", typeof(string), null, MappingType.Element);
                base.Columns.Add(this.columnTX_ENCARGADO_MANTENIMIENTO);
                this.columnTX_PERSONAL_FABRICACION = new DataColumn("TX_PERSONAL_FABRICACION", typeof(string), null, MappingType.Element);
                base.Columns.Add(this.columnTX_PERSONAL_FABRICACION);
                this.columnFH_CIERRE_EJERCICIO_312 = new DataColumn("FH_CIERRE_EJERCICIO_312", typeof(DateTime), null, MappingType.Element);
                base.Columns.Add(this.columnFH_CIERRE_EJERCICIO_312);
                this.columnFH_CIERRE_EJERCICIO_315 = new DataColumn("FH_CIERRE_EJERCICIO_315", typeof(DateTime), null, MappingType.Element);
                base.Columns.Add(this.columnFH_CIERRE_EJERCICIO_315);
                // The true argument makes this unique constraint the table's primary key, which
                // FindByID_SOLICITUD relies on. The name dsInfoEconomicaKey1 identifies the
                // constraint in the Constraints collection.
                this.Constraints.Add(new UniqueConstraint("dsInfoEconomicaKey1", new DataColumn[] { this.columnID_SOLICITUD }, true));
                // With AllowDBNull false, adding a row whose ID was never set fails. For example,
                // NewPATCD_INFO_ECONOMICARow followed by AddPATCD_INFO_ECONOMICARow without
                // assigning ID_SOLICITUD throws NoNullAllowedException, because the new row's ID
                // still holds DBNull.
                this.columnID_SOLICITUD.AllowDBNull = false;
                this.columnID_SOLICITUD.Unique = true;
            }

            /// <summary>
            /// Creates a detached typed row holding column defaults. It uses this table's schema
            /// but is not in Rows until it is passed to AddPATCD_INFO_ECONOMICARow.
            /// </summary>
            public PATCD_INFO_ECONOMICARow NewPATCD_INFO_ECONOMICARow()
            {
                return (PATCD_INFO_ECONOMICARow) this.NewRow();
            }

            /// <summary>
            /// DataTable calls this whenever it creates a row, including NewRow, loads and merges.
            /// Every row in this table is therefore a PATCD_INFO_ECONOMICARow, which the casts in
            /// the event overrides and the indexer depend on.
            /// </summary>
            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new PATCD_INFO_ECONOMICARow(builder);
            }

            /// <summary>
            /// Tells DataTable which row class to use when it allocates row arrays, such as the
            /// results of Select.
            /// </summary>
            protected override Type GetRowType()
            {
                return typeof(PATCD_INFO_ECONOMICARow);
            }

            /// <summary>
            /// Standard RowChanged handlers run first through base; the typed event then receives
            /// the same row as a PATCD_INFO_ECONOMICARow together with the action, such as Add or
            /// Change.
            /// </summary>
            protected override void OnRowChanged(DataRowChangeEventArgs e)
            {
                base.OnRowChanged(e);
                if ((this.PATCD_INFO_ECONOMICARowChangedEvent != null) && (this.PATCD_INFO_ECONOMICARowChangedEvent != null))
                {
                    this.PATCD_INFO_ECONOMICARowChangedEvent(this, new PATCD_INFO_ECONOMICARowChangeEvent((PATCD_INFO_ECONOMICARow) e.Row, e.Action));
                }
            }

            /// <summary>
            /// Raised before the change is committed. Base handlers run first, then the typed
            /// handlers, with the pending row and action.
            /// </summary>
            protected override void OnRowChanging(DataRowChangeEventArgs e)
            {
                base.OnRowChanging(e);
                if ((this.PATCD_INFO_ECONOMICARowChangingEvent != null) && (this.PATCD_INFO_ECONOMICARowChangingEvent != null))
                {
                    this.PATCD_INFO_ECONOMICARowChangingEvent(this, new PATCD_INFO_ECONOMICARowChangeEvent((PATCD_INFO_ECONOMICARow) e.Row, e.Action));
                }
            }

            /// <summary>
            /// Raised after a row has been marked deleted; the row passed is still the same typed
            /// object.
            /// </summary>
            protected override void OnRowDeleted(DataRowChangeEventArgs e)
            {
                base.OnRowDeleted(e);
                if ((this.PATCD_INFO_ECONOMICARowDeletedEvent != null) && (this.PATCD_INFO_ECONOMICARowDeletedEvent != null))
                {
                    this.PATCD_INFO_ECONOMICARowDeletedEvent(this, new PATCD_INFO_ECONOMICARowChangeEvent((PATCD_INFO_ECONOMICARow) e.Row, e.Action));
                }
            }

            /// <summary>
            /// Raised before a row is marked deleted, after the standard RowDeleting handlers.
            /// </summary>
            protected override void OnRowDeleting(DataRowChangeEventArgs e)
            {
                base.OnRowDeleting(e);
                if ((this.PATCD_INFO_ECONOMICARowDeletingEvent != null) && (this.PATCD_INFO_ECONOMICARowDeletingEvent != null))
                {
                    this.PATCD_INFO_ECONOMICARowDeletingEvent(this, new PATCD_INFO_ECONOMICARowChangeEvent((PATCD_INFO_ECONOMICARow) e.Row, e.Action));
                }
            }

            /// <summary>
            /// Removes the row from Rows entirely rather than only marking it deleted, so no
            /// deleted version remains in the table. A row not in this table makes Rows.Remove
            /// throw ArgumentException.
            /// </summary>
            public void RemovePATCD_INFO_ECONOMICARow(PATCD_INFO_ECONOMICARow row)
            {
                base.Rows.Remove(row);
            }

            /// <summary>
            /// Counts every entry in Rows, including rows marked Deleted whose deletion has not yet
            /// been accepted.
            /// </summary>
            [BrowsableAttribute(false)]
            public int Count
            {
                get
                {
                    return base.Rows.Count;
                }
            }

            /// <summary>
            /// The internal column accessors below return the cached fields, so the row class can
            /// address cells by DataColumn instead of by name. Each returns null until InitClass or
            /// InitVars has bound it.
            /// </summary>
            internal DataColumn FH_CIERRE_EJERCICIO_312Column
            {
                get
                {
                    return this.columnFH_CIERRE_EJERCICIO_312;
                }
            }

            internal DataColumn FH_CIERRE_EJERCICIO_315Column
            {
                get
                {
                    return this.columnFH_CIERRE_EJERCICIO_315;
                }
            }

            /// <summary>
            /// The key column's accessor; the row class uses it for the ID_SOLICITUD property.
            /// </summary>
            internal DataColumn ID_SOLICITUDColumn
            {
                get
                {
                    return this.columnID_SOLICITUD;
                }
            }

            internal DataColumn LB_INVERSION_PREVISTAColumn
            {
                get
                {
                    return this.columnLB_INVERSION_PREVISTA;
                }
            }

            internal DataColumn LB_OBJETIVO_INVERSIONColumn
            {
                get
                {
                    return this.columnLB_OBJETIVO_INVERSION;
                }
            }

            internal DataColumn LB_RELACION_PRODUCTORColumn
            {
                get
                {
                    return this.columnLB_RELACION_PRODUCTOR;
                }
            }

            internal DataColumn LG_PROVISIONALColumn
            {
                get
                {
                    return this.columnLG_PROVISIONAL;
                }
            }

            internal DataColumn NU_AMPLIACION_CAPITALColumn
            {
                get
                {
                    return this.columnNU_AMPLIACION_CAPITAL;
                }
            }

            internal DataColumn NU_BENEFICIOSColumn
            {
                get
                {
                    return this.columnNU_BENEFICIOS;
                }
            }

            internal DataColumn NU_MESES_PERIODO1Column
            {
                get
                {
                    return this.columnNU_MESES_PERIODO1;
                }
            }

            internal DataColumn NU_MESES_PERIODO2Column
            {
                get
                {
                    return this.columnNU_MESES_PERIODO2;
                }
            }

            internal DataColumn NU_MESES_PERIODO3Column
            {
                get
                {
                    return this.columnNU_MESES_PERIODO3;
                }
            }

            internal DataColumn NU_OTRAS_SUBVENCIONColumn
            {
                get
                {
                    return this.columnNU_OTRAS_SUBVENCION;
                }
            }

            internal DataColumn NU_OTROS_PROPIOSColumn
            {
                get
                {
                    return this.columnNU_OTROS_PROPIOS;
                }
            }

            internal DataColumn NU_PRESTAMOSColumn
            {
                get
                {
                    return this.columnNU_PRESTAMOS;
                }
            }

            internal DataColumn NU_SUBVENCION_CAPITALColumn
            {
                get
                {
                    return this.columnNU_SUBVENCION_CAPITAL;
                }
            }

            /// <summary>
            /// Casts the row at that position in Rows; an index outside 0 to Count - 1 makes the
            /// row collection throw IndexOutOfRangeException.
            /// </summary>
            public PATCD_INFO_ECONOMICARow this[int index]
            {
                get
                {
                    return (PATCD_INFO_ECONOMICARow) this.Rows[index];
                }
            }

            internal DataColumn TX_ACTIVIDAD_INVERSIONColumn
            {
                get
                {
                    return this.columnTX_ACTIVIDAD_INVERSION;
                }
            }

            internal DataColumn TX_ASAMBLEA_GENERALColumn
            {
                get
                {
                    return this.columnTX_ASAMBLEA_GENERAL;
                }
            }

            internal DataColumn TX_CONSEJO_RECTORColumn
            {
                get
                {
                    return this.columnTX_CONSEJO_RECTOR;
                }
            }

            internal DataColumn TX_DIRECTORColumn
            {
                get
                {
                    return this.columnTX_DIRECTOR;
                }
            }

            internal DataColumn TX_ENCARGADO_MANTENIMIENTOColumn
            {
                get
                {
                    return this.columnTX_ENCARGADO_MANTENIMIENTO;
                }
            }

            internal DataColumn TX_ENCARGADO_PROCESOColumn
            {
                get
                {
                    return this.columnTX_ENCARGADO_PROCESO;
                }
            }

            internal DataColumn TX_INTERVENTORESColumn
            {
                get
                {
                    return this.columnTX_INTERVENTORES;
                }
            }

            internal DataColumn TX_JEFE_ADMINISTRACIONColumn
            {
                get
                {
                    return this.columnTX_JEFE_ADMINISTRACION;
                }
            }

            internal DataColumn TX_JEFE_SECCIONColumn
            {
                get
                {
                    return this.columnTX_JEFE_SECCION;
                }
            }

            internal DataColumn TX_PERSONAL_FABRICACIONColumn
            {
                get
                {
                    return this.columnTX_PERSONAL_FABRICACION;
                }
            }

            internal DataColumn TX_TITULO_INVERSIONColumn
            {
                get
                {
                    return this.columnTX_TITULO_INVERSION;
                }
            }
        }

        /// <summary>
        /// Typed row with a named property per column. Getters convert the cell through Visual
        /// Basic runtime conversion helpers and, for every column except ID_SOLICITUD, turn an
        /// InvalidCastException into StrongTypingException. Setters store through the DataRow
        /// indexer, which converts to the column type and raises column and row change events.
        /// </summary>
        [DebuggerStepThrough]
        public class PATCD_INFO_ECONOMICARow : DataRow
        {
            /// <summary>
            /// Owning typed table, cached at construction so every accessor can reach its column
            /// fields without a cast.
            /// </summary>
            private dsInfoEconomica.PATCD_INFO_ECONOMICADataTable tablePATCD_INFO_ECONOMICA;

            internal PATCD_INFO_ECONOMICARow(DataRowBuilder rb) : base(rb)
            {
                // The cast assumes the builder comes from a PATCD_INFO_ECONOMICADataTable, as it
                // does when that table's NewRowFromBuilder creates the row.
                this.tablePATCD_INFO_ECONOMICA = (dsInfoEconomica.PATCD_INFO_ECONOMICADataTable) this.Table;
            }

            /// <summary>
            /// The Is...Null methods report whether the current cell holds DBNull. Calling one
            /// before the matching getter avoids the StrongTypingException that getter throws for
            /// DBNull.
            /// </summary>
            public bool IsFH_CIERRE_EJERCICIO_312Null()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.FH_CIERRE_EJERCICIO_312Column);
            }

            public bool IsFH_CIERRE_EJERCICIO_315Null()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.FH_CIERRE_EJERCICIO_315Column);
            }

            public bool IsLB_INVERSION_PREVISTANull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.LB_INVERSION_PREVISTAColumn);
            }

            public bool IsLB_OBJETIVO_INVERSIONNull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.LB_OBJETIVO_INVERSIONColumn);
            }

            public bool IsLB_RELACION_PRODUCTORNull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.LB_RELACION_PRODUCTORColumn);
            }

            /// <summary>
            /// LG_PROVISIONAL is a short column that also accepts DBNull, so a null value is
            /// distinct from zero: IsLG_PROVISIONALNull is true only for DBNull, never for 0.
            /// </summary>
            public bool IsLG_PROVISIONALNull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.LG_PROVISIONALColumn);
            }

            public bool IsNU_AMPLIACION_CAPITALNull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.NU_AMPLIACION_CAPITALColumn);
            }

            public bool IsNU_BENEFICIOSNull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.NU_BENEFICIOSColumn);
            }

            public bool IsNU_MESES_PERIODO1Null()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.NU_MESES_PERIODO1Column);
            }

            public bool IsNU_MESES_PERIODO2Null()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.NU_MESES_PERIODO2Column);
            }

            public bool IsNU_MESES_PERIODO3Null()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.NU_MESES_PERIODO3Column);
            }

            public bool IsNU_OTRAS_SUBVENCIONNull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.NU_OTRAS_SUBVENCIONColumn);
            }

            public bool IsNU_OTROS_PROPIOSNull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.NU_OTROS_PROPIOSColumn);
            }

            public bool IsNU_PRESTAMOSNull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.NU_PRESTAMOSColumn);
            }

            public bool IsNU_SUBVENCION_CAPITALNull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.NU_SUBVENCION_CAPITALColumn);
            }

            public bool IsTX_ACTIVIDAD_INVERSIONNull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.TX_ACTIVIDAD_INVERSIONColumn);
            }

            public bool IsTX_ASAMBLEA_GENERALNull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.TX_ASAMBLEA_GENERALColumn);
            }

            public bool IsTX_CONSEJO_RECTORNull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.TX_CONSEJO_RECTORColumn);
            }

            public bool IsTX_DIRECTORNull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.TX_DIRECTORColumn);
            }

            public bool IsTX_ENCARGADO_MANTENIMIENTONull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.TX_ENCARGADO_MANTENIMIENTOColumn);
            }

            public bool IsTX_ENCARGADO_PROCESONull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.TX_ENCARGADO_PROCESOColumn);
            }

            public bool IsTX_INTERVENTORESNull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.TX_INTERVENTORESColumn);
            }

            public bool IsTX_JEFE_ADMINISTRACIONNull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.TX_JEFE_ADMINISTRACIONColumn);
            }

            public bool IsTX_JEFE_SECCIONNull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.TX_JEFE_SECCIONColumn);
            }

            public bool IsTX_PERSONAL_FABRICACIONNull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.TX_PERSONAL_FABRICACIONColumn);
            }

            public bool IsTX_TITULO_INVERSIONNull()
            {
                return this.IsNull(this.tablePATCD_INFO_ECONOMICA.TX_TITULO_INVERSIONColumn);
            }

            /// <summary>
            /// The Set...Null methods store DBNull in one cell. GetObjectValue returns DBNull.Value
            /// unchanged because DBNull is a reference type. The write raises the usual column and
            /// row change events, and afterwards the matching Is...Null returns true.
            /// </summary>
            public void SetFH_CIERRE_EJERCICIO_312Null()
            {
                this[this.tablePATCD_INFO_ECONOMICA.FH_CIERRE_EJERCICIO_312Column] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetFH_CIERRE_EJERCICIO_315Null()
            {
                this[this.tablePATCD_INFO_ECONOMICA.FH_CIERRE_EJERCICIO_315Column] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetLB_INVERSION_PREVISTANull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.LB_INVERSION_PREVISTAColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetLB_OBJETIVO_INVERSIONNull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.LB_OBJETIVO_INVERSIONColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetLB_RELACION_PRODUCTORNull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.LB_RELACION_PRODUCTORColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetLG_PROVISIONALNull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.LG_PROVISIONALColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetNU_AMPLIACION_CAPITALNull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.NU_AMPLIACION_CAPITALColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetNU_BENEFICIOSNull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.NU_BENEFICIOSColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetNU_MESES_PERIODO1Null()
            {
                this[this.tablePATCD_INFO_ECONOMICA.NU_MESES_PERIODO1Column] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetNU_MESES_PERIODO2Null()
            {
                this[this.tablePATCD_INFO_ECONOMICA.NU_MESES_PERIODO2Column] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetNU_MESES_PERIODO3Null()
            {
                this[this.tablePATCD_INFO_ECONOMICA.NU_MESES_PERIODO3Column] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetNU_OTRAS_SUBVENCIONNull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.NU_OTRAS_SUBVENCIONColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetNU_OTROS_PROPIOSNull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.NU_OTROS_PROPIOSColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetNU_PRESTAMOSNull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.NU_PRESTAMOSColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetNU_SUBVENCION_CAPITALNull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.NU_SUBVENCION_CAPITALColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetTX_ACTIVIDAD_INVERSIONNull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.TX_ACTIVIDAD_INVERSIONColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetTX_ASAMBLEA_GENERALNull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.TX_ASAMBLEA_GENERALColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetTX_CONSEJO_RECTORNull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.TX_CONSEJO_RECTORColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetTX_DIRECTORNull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.TX_DIRECTORColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetTX_ENCARGADO_MANTENIMIENTONull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.TX_ENCARGADO_MANTENIMIENTOColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetTX_ENCARGADO_PROCESONull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.TX_ENCARGADO_PROCESOColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetTX_INTERVENTORESNull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.TX_INTERVENTORESColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetTX_JEFE_ADMINISTRACIONNull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.TX_JEFE_ADMINISTRACIONColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetTX_JEFE_SECCIONNull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.TX_JEFE_SECCIONColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetTX_PERSONAL_FABRICACIONNull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.TX_PERSONAL_FABRICACIONColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            public void SetTX_TITULO_INVERSIONNull()
            {
                this[this.tablePATCD_INFO_ECONOMICA.TX_TITULO_INVERSIONColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            /// <summary>
            /// DateType.FromObject converts the cell; on DBNull it throws InvalidCastException. The
            /// catch records that exception in the Visual Basic Err state through SetProjectError,
            /// then rethrows it as StrongTypingException with the original as inner exception.
            /// </summary>
            public DateTime FH_CIERRE_EJERCICIO_312
            {
                get
                {
                    try
                    {
                        return DateType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.FH_CIERRE_EJERCICIO_312Column]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    // Storing any DateTime makes IsFH_CIERRE_EJERCICIO_312Null return false until
                    // SetFH_CIERRE_EJERCICIO_312Null is called.
                    this[this.tablePATCD_INFO_ECONOMICA.FH_CIERRE_EJERCICIO_312Column] = value;
                }
            }

            public DateTime FH_CIERRE_EJERCICIO_315
            {
                get
                {
                    try
                    {
                        return DateType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.FH_CIERRE_EJERCICIO_315Column]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.FH_CIERRE_EJERCICIO_315Column] = value;
                }
            }

            /// <summary>
            /// Unlike the other getters, this one has no try/catch, because the column is declared
            /// non-null. A conversion failure, for example reading a new detached row whose ID is
            /// still DBNull, surfaces as the InvalidCastException itself rather than
            /// StrongTypingException.
            /// </summary>
            public int ID_SOLICITUD
            {
                get
                {
                    return IntegerType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.ID_SOLICITUDColumn]);
                }
                set
                {
                    // On a row already in the table, setting a value that another row already
                    // holds throws ConstraintException, since the column is the enforced primary
                    // key.
                    this[this.tablePATCD_INFO_ECONOMICA.ID_SOLICITUDColumn] = value;
                }
            }

            public string LB_INVERSION_PREVISTA
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.LB_INVERSION_PREVISTAColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.LB_INVERSION_PREVISTAColumn] = value;
                }
            }

            public string LB_OBJETIVO_INVERSION
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.LB_OBJETIVO_INVERSIONColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.LB_OBJETIVO_INVERSIONColumn] = value;
                }
            }

            public string LB_RELACION_PRODUCTOR
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.LB_RELACION_PRODUCTORColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.LB_RELACION_PRODUCTORColumn] = value;
                }
            }

            /// <summary>
            /// ShortType.FromObject converts the stored short; DBNull raises InvalidCastException,
            /// rewrapped below.
            /// </summary>
            public short LG_PROVISIONAL
            {
                get
                {
                    try
                    {
                        return ShortType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.LG_PROVISIONALColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.LG_PROVISIONALColumn] = value;
                }
            }

            /// <summary>
            /// The double columns follow the same pattern: DoubleType.FromObject on DBNull throws
            /// InvalidCastException, which the catch turns into StrongTypingException, so a missing
            /// amount is never reported as 0.
            /// </summary>
            public double NU_AMPLIACION_CAPITAL
            {
                get
                {
                    try
                    {
                        return DoubleType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.NU_AMPLIACION_CAPITALColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.NU_AMPLIACION_CAPITALColumn] = value;
                }
            }

            public double NU_BENEFICIOS
            {
                get
                {
                    try
                    {
                        return DoubleType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.NU_BENEFICIOSColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.NU_BENEFICIOSColumn] = value;
                }
            }

            /// <summary>
            /// The NU_MESES_PERIODO properties hold short values; a value outside the short range,
            /// such as 40000, cannot be passed to the setter without an explicit conversion by the
            /// caller.
            /// </summary>
            public short NU_MESES_PERIODO1
            {
                get
                {
                    try
                    {
                        return ShortType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.NU_MESES_PERIODO1Column]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.NU_MESES_PERIODO1Column] = value;
                }
            }

            public short NU_MESES_PERIODO2
            {
                get
                {
                    try
                    {
                        return ShortType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.NU_MESES_PERIODO2Column]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.NU_MESES_PERIODO2Column] = value;
                }
            }

            public short NU_MESES_PERIODO3
            {
                get
                {
                    try
                    {
                        return ShortType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.NU_MESES_PERIODO3Column]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.NU_MESES_PERIODO3Column] = value;
                }
            }

            public double NU_OTRAS_SUBVENCION
            {
                get
                {
                    try
                    {
                        return DoubleType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.NU_OTRAS_SUBVENCIONColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.NU_OTRAS_SUBVENCIONColumn] = value;
                }
            }

            public double NU_OTROS_PROPIOS
            {
                get
                {
                    try
                    {
                        return DoubleType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.NU_OTROS_PROPIOSColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.NU_OTROS_PROPIOSColumn] = value;
                }
            }

            public double NU_PRESTAMOS
            {
                get
                {
                    try
                    {
                        return DoubleType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.NU_PRESTAMOSColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.NU_PRESTAMOSColumn] = value;
                }
            }

            public double NU_SUBVENCION_CAPITAL
            {
                get
                {
                    try
                    {
                        return DoubleType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.NU_SUBVENCION_CAPITALColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.NU_SUBVENCION_CAPITALColumn] = value;
                }
            }

            /// <summary>
            /// StringType.FromObject throws InvalidCastException on DBNull, so string columns also
            /// raise StrongTypingException for a null cell instead of returning null. An empty
            /// string is stored and returned as is and counts as not null.
            /// </summary>
            public string TX_ACTIVIDAD_INVERSION
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.TX_ACTIVIDAD_INVERSIONColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.TX_ACTIVIDAD_INVERSIONColumn] = value;
                }
            }

            public string TX_ASAMBLEA_GENERAL
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.TX_ASAMBLEA_GENERALColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.TX_ASAMBLEA_GENERALColumn] = value;
                }
            }

            public string TX_CONSEJO_RECTOR
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.TX_CONSEJO_RECTORColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.TX_CONSEJO_RECTORColumn] = value;
                }
            }

            public string TX_DIRECTOR
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.TX_DIRECTORColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.TX_DIRECTORColumn] = value;
                }
            }

            public string TX_ENCARGADO_MANTENIMIENTO
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.TX_ENCARGADO_MANTENIMIENTOColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.TX_ENCARGADO_MANTENIMIENTOColumn] = value;
                }
            }

            public string TX_ENCARGADO_PROCESO
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.TX_ENCARGADO_PROCESOColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.TX_ENCARGADO_PROCESOColumn] = value;
                }
            }

            public string TX_INTERVENTORES
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.TX_INTERVENTORESColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.TX_INTERVENTORESColumn] = value;
                }
            }

            public string TX_JEFE_ADMINISTRACION
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.TX_JEFE_ADMINISTRACIONColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.TX_JEFE_ADMINISTRACIONColumn] = value;
                }
            }

            public string TX_JEFE_SECCION
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.TX_JEFE_SECCIONColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.TX_JEFE_SECCIONColumn] = value;
                }
            }

            public string TX_PERSONAL_FABRICACION
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.TX_PERSONAL_FABRICACIONColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    // Assigning a null string reference goes through the DataRow indexer like any
                    // other value.
                    this[this.tablePATCD_INFO_ECONOMICA.TX_PERSONAL_FABRICACIONColumn] = value;
                }
            }

            public string TX_TITULO_INVERSION
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tablePATCD_INFO_ECONOMICA.TX_TITULO_INVERSIONColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        InvalidCastException e = exception1;
                        throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", e);
                    }
                }
                set
                {
                    this[this.tablePATCD_INFO_ECONOMICA.TX_TITULO_INVERSIONColumn] = value;
                }
            }
        }

        /// <summary>
        /// Immutable argument for the typed row events. It carries the affected row and the action
        /// taken on it, both fixed at construction.
        /// </summary>
        [DebuggerStepThrough]
        public class PATCD_INFO_ECONOMICARowChangeEvent : EventArgs
        {
            private dsInfoEconomica.PATCD_INFO_ECONOMICARow eventRow;
            private System.Data.DataRowAction eventAction;

            /// <summary>
            /// Stores both values as given. The table's On... overrides pass e.Action through
            /// unchanged, for example DataRowAction.Add for a newly added row or Delete for a
            /// deletion.
            /// </summary>
            public PATCD_INFO_ECONOMICARowChangeEvent(dsInfoEconomica.PATCD_INFO_ECONOMICARow row, System.Data.DataRowAction action)
            {
                this.eventRow = row;
                this.eventAction = action;
            }

            /// <summary>
            /// The action that triggered the event, as reported by DataTable.
            /// </summary>
            public System.Data.DataRowAction Action
            {
                get
                {
                    return this.eventAction;
                }
            }

            /// <summary>
            /// The affected row, already typed, so handlers need no cast to read its columns.
            /// </summary>
            public dsInfoEconomica.PATCD_INFO_ECONOMICARow Row
            {
                get
                {
                    return this.eventRow;
                }
            }
        }
    }
}
