/*
 * Holds rows of one table in a DataSet subclass. Each row is keyed by an int, a short and a
 * double, and carries three optional double amounts, with typed table, row and event types around
 * it. Construction, cloning, binary deserialization and XML reading all leave the single table
 * reachable through the PATCR_RESUMEN_INVERSION property. They do this either by building it in
 * InitClass or by rebinding cached references in InitVars. The outer InitVars also calls the
 * table's InitVars, so the cached DataColumn fields match the current Columns collection; row
 * accessors read through those fields, so InitVars must follow any change to tables or columns.
 */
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
using System.Xml.Serialization;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace BOL
{
	[Serializable]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	[ToolboxItem(true)]
	public class dsResumenInv : DataSet
	{
		/// <summary>
		/// Cached reference to the table in Tables. It becomes null after the table is removed, or
		/// when deserialized input had no such table, because InitVars looks it up by name.
		/// </summary>
		private PATCR_RESUMEN_INVERSIONDataTable tablePATCR_RESUMEN_INVERSION;

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(false)]
		public PATCR_RESUMEN_INVERSIONDataTable PATCR_RESUMEN_INVERSION
		{
			get
			{
				return this.tablePATCR_RESUMEN_INVERSION;
			}
		}

		/// <summary>
		/// Subscribing after InitClass means any later removal of a table or relation runs
		/// SchemaChanged and refreshes the cached table field.
		/// </summary>
		public dsResumenInv()
		{
			this.InitClass();
			CollectionChangeEventHandler value = new CollectionChangeEventHandler(this.SchemaChanged);
			this.Tables.CollectionChanged += value;
			this.Relations.CollectionChanged += value;
		}

		/// <summary>
		/// When the serialized state holds an "XmlSchema" entry, the schema is loaded into a
		/// scratch DataSet and its table is wrapped in the typed table class. The columns are then
		/// merged in with MissingSchemaAction.Add. Otherwise the default schema from InitClass is
		/// used, and GetSerializationData loads the rows in either case.
		/// </summary>
		protected dsResumenInv(SerializationInfo info, StreamingContext context)
		{
			string text = StringType.FromObject(info.GetValue("XmlSchema", typeof(string)));
			if (text != null)
			{
				DataSet dataSet = new DataSet();
				dataSet.ReadXmlSchema(new XmlTextReader(new StringReader(text)));
				if (dataSet.Tables["PATCR_RESUMEN_INVERSION"] != null)
				{
					// The copy constructor adds no columns, so the Merge below supplies them;
					// InitVars must run after Merge or the cached column fields would stay null.
					this.Tables.Add(new PATCR_RESUMEN_INVERSIONDataTable(dataSet.Tables["PATCR_RESUMEN_INVERSION"]));
				}
				this.DataSetName = dataSet.DataSetName;
				this.Prefix = dataSet.Prefix;
				this.Namespace = dataSet.Namespace;
				this.Locale = dataSet.Locale;
				this.CaseSensitive = dataSet.CaseSensitive;
				this.EnforceConstraints = dataSet.EnforceConstraints;
				// preserveChanges is false and missing schema items are added, so whatever the
				// scratch DataSet holds beyond the typed table is copied in too.
				this.Merge(dataSet, false, MissingSchemaAction.Add);
				this.InitVars();
			}
			else
			{
				this.InitClass();
			}
			this.GetSerializationData(info, context);
			CollectionChangeEventHandler value = new CollectionChangeEventHandler(this.SchemaChanged);
			this.Tables.CollectionChanged += value;
			this.Relations.CollectionChanged += value;
		}

		/// <summary>
		/// The base clone holds its own copies of the tables, so InitVars repoints the cached table
		/// field, and through it the column fields, at the clone's copy found by name.
		/// </summary>
		public override DataSet Clone()
		{
			dsResumenInv dsResumenInv = (dsResumenInv)base.Clone();
			dsResumenInv.InitVars();
			
			return dsResumenInv;
		}

		/// <summary>
		/// Returning false stops the base DataSet from persisting Tables as a property, since
		/// InitClass or the deserialization paths rebuild the collection themselves.
		/// </summary>
		protected override bool ShouldSerializeTables()
		{
			return false;
		}

		protected override bool ShouldSerializeRelations()
		{
			return false;
		}

		/// <summary>
		/// Reset drops the current schema and data first. Data and schema are read into a scratch
		/// DataSet and copied over in the same order as the deserialization constructor, with
		/// InitVars last so the column fields are bound after Merge.
		/// </summary>
		protected override void ReadXmlSerializable(XmlReader reader)
		{
			this.Reset();
			DataSet dataSet = new DataSet();
			dataSet.ReadXml(reader);
			if (dataSet.Tables["PATCR_RESUMEN_INVERSION"] != null)
			{
				this.Tables.Add(new PATCR_RESUMEN_INVERSIONDataTable(dataSet.Tables["PATCR_RESUMEN_INVERSION"]));
			}
			this.DataSetName = dataSet.DataSetName;
			this.Prefix = dataSet.Prefix;
			this.Namespace = dataSet.Namespace;
			this.Locale = dataSet.Locale;
			this.CaseSensitive = dataSet.CaseSensitive;
			this.EnforceConstraints = dataSet.EnforceConstraints;
			this.Merge(dataSet, false, MissingSchemaAction.Add);
			this.InitVars();
		}

		/// <summary>
		/// Writing the schema leaves the stream at its end, so Position must go back to 0 or
		/// XmlSchema.Read would find nothing to parse.
		/// </summary>
		protected override XmlSchema GetSchemaSerializable()
		{
			MemoryStream memoryStream = new MemoryStream();
			WriteXmlSchema(new XmlTextWriter(memoryStream, null));
			memoryStream.Position = 0L;
			return XmlSchema.Read(new XmlTextReader(memoryStream), null);
		}

		/// <summary>
		/// Must run whenever Tables or their columns may have changed. A missing table gives null
		/// from the name lookup, and the null check then skips the column rebind.
		/// </summary>
		internal void InitVars()
		{
			this.tablePATCR_RESUMEN_INVERSION = (PATCR_RESUMEN_INVERSIONDataTable)this.Tables["PATCR_RESUMEN_INVERSION"];
			if (this.tablePATCR_RESUMEN_INVERSION != null)
			{
				this.tablePATCR_RESUMEN_INVERSION.InitVars();
			}
		}

		/// <summary>
		/// Default schema: invariant settings for the set and one table whose six columns and key
		/// are built by the table's own InitClass.
		/// </summary>
		private void InitClass()
		{
			this.DataSetName = "dsResumenInv";
			this.Prefix = "";
			this.Namespace = "http://tempuri.org/dsResumenInv.xsd";
			this.Locale = new CultureInfo("en-US");
			this.CaseSensitive = false;
			this.EnforceConstraints = true;
			this.tablePATCR_RESUMEN_INVERSION = new PATCR_RESUMEN_INVERSIONDataTable();
			this.Tables.Add(this.tablePATCR_RESUMEN_INVERSION);
		}

		private bool ShouldSerializePATCR_RESUMEN_INVERSION()
		{
			return false;
		}

		/// <summary>
		/// Only removals matter, because a removed table would leave the cached field pointing at
		/// an object no longer in Tables; after InitVars it is null if the table is gone.
		/// </summary>
		private void SchemaChanged(object sender, CollectionChangeEventArgs e)
		{
			if (e.Action == CollectionChangeAction.Remove)
			{
				this.InitVars();
			}
		}
		
		/// <summary>
		/// Typed wrapper over DataTable adding typed add, find, remove, indexing and four typed row
		/// events raised after the base events.
		/// </summary>
		[DebuggerStepThrough]
		public class PATCR_RESUMEN_INVERSIONDataTable : DataTable, IEnumerable
		{
			/// <summary>
			/// Backing delegates for the four events declared below; each On* override invokes its
			/// delegate only when it is non-null.
			/// </summary>
			private PATCR_RESUMEN_INVERSIONRowChangeEventHandler PATCR_RESUMEN_INVERSIONRowDeletingEvent;

			private PATCR_RESUMEN_INVERSIONRowChangeEventHandler PATCR_RESUMEN_INVERSIONRowDeletedEvent;

			private PATCR_RESUMEN_INVERSIONRowChangeEventHandler PATCR_RESUMEN_INVERSIONRowChangedEvent;

			private PATCR_RESUMEN_INVERSIONRowChangeEventHandler PATCR_RESUMEN_INVERSIONRowChangingEvent;

			private DataColumn columnID_SOLICITUD;

			private DataColumn columnLG_ECOLOGICO;

			private DataColumn columnID_CONCEPTO;

			private DataColumn columnNU_SOLICITADO;

			private DataColumn columnNU_DELEGACION;

			private DataColumn columnNU_ADMITIDO_SSCC;

			/// <summary>
			/// The Synchronized accessors lock on the table instance while combining or removing a
			/// handler delegate.
			/// </summary>
			public event PATCR_RESUMEN_INVERSIONRowChangeEventHandler PATCR_RESUMEN_INVERSIONRowChanged
			{
				[MethodImpl(MethodImplOptions.Synchronized)]
				add
				{
					this.PATCR_RESUMEN_INVERSIONRowChangedEvent += value;
				}
				[MethodImpl(MethodImplOptions.Synchronized)]
				remove
				{
					this.PATCR_RESUMEN_INVERSIONRowChangedEvent -= value;
				}
			}

			public event PATCR_RESUMEN_INVERSIONRowChangeEventHandler PATCR_RESUMEN_INVERSIONRowDeleting
			{
				[MethodImpl(MethodImplOptions.Synchronized)]
				add
				{
					this.PATCR_RESUMEN_INVERSIONRowDeletingEvent += value;
				}
				[MethodImpl(MethodImplOptions.Synchronized)]
				remove
				{
					this.PATCR_RESUMEN_INVERSIONRowDeletingEvent -= value;
				}
			}

			public event PATCR_RESUMEN_INVERSIONRowChangeEventHandler PATCR_RESUMEN_INVERSIONRowDeleted
			{
				[MethodImpl(MethodImplOptions.Synchronized)]
				add
				{
					this.PATCR_RESUMEN_INVERSIONRowDeletedEvent += value;
				}
				[MethodImpl(MethodImplOptions.Synchronized)]
				remove
				{
					this.PATCR_RESUMEN_INVERSIONRowDeletedEvent -= value;
				}
			}

			public event PATCR_RESUMEN_INVERSIONRowChangeEventHandler PATCR_RESUMEN_INVERSIONRowChanging
			{
				[MethodImpl(MethodImplOptions.Synchronized)]
				add
				{
					this.PATCR_RESUMEN_INVERSIONRowChangingEvent += value;
				}
				[MethodImpl(MethodImplOptions.Synchronized)]
				remove
				{
					this.PATCR_RESUMEN_INVERSIONRowChangingEvent -= value;
				}
			}

			/// <summary>
			/// These return fields set by InitClass or InitVars. Row properties read and write
			/// through them, so they are null until one of those has run.
			/// </summary>
			internal DataColumn ID_SOLICITUDColumn
			{
				get
				{
					return this.columnID_SOLICITUD;
				}
			}

			internal DataColumn LG_ECOLOGICOColumn
			{
				get
				{
					return this.columnLG_ECOLOGICO;
				}
			}

			internal DataColumn ID_CONCEPTOColumn
			{
				get
				{
					return this.columnID_CONCEPTO;
				}
			}

			internal DataColumn NU_SOLICITADOColumn
			{
				get
				{
					return this.columnNU_SOLICITADO;
				}
			}

			internal DataColumn NU_DELEGACIONColumn
			{
				get
				{
					return this.columnNU_DELEGACION;
				}
			}

			internal DataColumn NU_ADMITIDO_SSCCColumn
			{
				get
				{
					return this.columnNU_ADMITIDO_SSCC;
				}
			}

			/// <summary>
			/// Same as Rows.Count, so rows marked Deleted still count until AcceptChanges removes
			/// them.
			/// </summary>
			[Browsable(false)]
			public int Count
			{
				get
				{
					return this.Rows.Count;
				}
			}

			/// <summary>
			/// Casts the stored row to the typed row; an index outside 0..Count-1 makes the Rows
			/// indexer throw.
			/// </summary>
			public PATCR_RESUMEN_INVERSIONRow this[int index]
			{
				get
				{
					return (PATCR_RESUMEN_INVERSIONRow)this.Rows[index];
				}
			}

			/// <summary>
			/// Used by the DataSet's InitClass and by CreateInstance, so tables built this way
			/// always have the full column set and key.
			/// </summary>
			internal PATCR_RESUMEN_INVERSIONDataTable()
				: base("PATCR_RESUMEN_INVERSION")
			{
				this.InitClass();
			}

			/// <summary>
			/// Copies only table-level settings, not columns. CaseSensitive, Locale and Namespace
			/// are copied only when they differ from those of the source table's DataSet, so
			/// otherwise the owner's values apply; the source table must belong to a DataSet
			/// because table.DataSet is read.
			/// </summary>
			internal PATCR_RESUMEN_INVERSIONDataTable(DataTable table)
				: base(table.TableName)
			{
				if (table.CaseSensitive != table.DataSet.CaseSensitive)
				{
					this.CaseSensitive = table.CaseSensitive;
				}
				// StrCmp with false compares binary, so locale names such as "en-US" and "en-us"
				// count as different and the locale is copied.
				if (StringType.StrCmp(table.Locale.ToString(), table.DataSet.Locale.ToString(), false) != 0)
				{
					this.Locale = table.Locale;
				}
				if (StringType.StrCmp(table.Namespace, table.DataSet.Namespace, false) != 0)
				{
					this.Namespace = table.Namespace;
				}
				this.Prefix = table.Prefix;
				this.MinimumCapacity = table.MinimumCapacity;
				this.DisplayExpression = table.DisplayExpression;
			}

			public void AddPATCR_RESUMEN_INVERSIONRow(PATCR_RESUMEN_INVERSIONRow row)
			{
				this.Rows.Add(row);
			}

			/// <summary>
			/// Values go into ItemArray in the column order of InitClass. For example, (7, 1, 3.0,
			/// 100.0, 80.0, 60.0) fills id, flag, concept and the three amounts. A second call with
			/// the same first three values throws a ConstraintException from the unique key.
			/// </summary>
			public PATCR_RESUMEN_INVERSIONRow AddPATCR_RESUMEN_INVERSIONRow(int ID_SOLICITUD, short LG_ECOLOGICO, double ID_CONCEPTO, double NU_SOLICITADO, double NU_DELEGACION, double NU_ADMITIDO_SSCC)
			{
				PATCR_RESUMEN_INVERSIONRow pATCR_RESUMEN_INVERSIONRow = (PATCR_RESUMEN_INVERSIONRow)this.NewRow();
				object[] array = new object[6];
				array[0] = ID_SOLICITUD;
				array[1] = LG_ECOLOGICO;
				array[2] = ID_CONCEPTO;
				array[3] = NU_SOLICITADO;
				array[4] = NU_DELEGACION;
				array[5] = NU_ADMITIDO_SSCC;
				pATCR_RESUMEN_INVERSIONRow.ItemArray = array;
				this.Rows.Add(pATCR_RESUMEN_INVERSIONRow);
				return pATCR_RESUMEN_INVERSIONRow;
			}

			/// <summary>
			/// Rows.Find needs the primary key set in InitClass, and the values must follow its
			/// column order. For example, (7, 1, 3.0) returns the row added above, and a key with
			/// no match returns null.
			/// </summary>
			public PATCR_RESUMEN_INVERSIONRow FindByID_SOLICITUDLG_ECOLOGICOID_CONCEPTO(int ID_SOLICITUD, short LG_ECOLOGICO, double ID_CONCEPTO)
			{
				object[] array = new object[3];
				array[0] = ID_SOLICITUD;
				array[1] = LG_ECOLOGICO;
				array[2] = ID_CONCEPTO;
				return (PATCR_RESUMEN_INVERSIONRow)this.Rows.Find(array);
			}

			/// <summary>
			/// Yields DataRow objects; each is a PATCR_RESUMEN_INVERSIONRow because
			/// NewRowFromBuilder creates only that type.
			/// </summary>
			public IEnumerator GetEnumerator()
			{
				return this.Rows.GetEnumerator();
			}

			/// <summary>
			/// The base clone has its own columns, so InitVars rebinds the cached column fields to
			/// them by name.
			/// </summary>
			public override DataTable Clone()
			{
				PATCR_RESUMEN_INVERSIONDataTable pATCR_RESUMEN_INVERSIONDataTable = (PATCR_RESUMEN_INVERSIONDataTable)base.Clone();
				pATCR_RESUMEN_INVERSIONDataTable.InitVars();
				
				return pATCR_RESUMEN_INVERSIONDataTable;
			}

			/// <summary>
			/// DataTable calls this when it needs a fresh instance, as in Clone, so copies keep the
			/// typed class.
			/// </summary>
			protected override DataTable CreateInstance()
			{
				return new PATCR_RESUMEN_INVERSIONDataTable();
			}

			/// <summary>
			/// Looks up each column by name; a column absent from Columns leaves its field null and
			/// breaks the matching row property.
			/// </summary>
			internal void InitVars()
			{
				this.columnID_SOLICITUD = base.Columns["ID_SOLICITUD"];
				this.columnLG_ECOLOGICO = base.Columns["LG_ECOLOGICO"];
				this.columnID_CONCEPTO = base.Columns["ID_CONCEPTO"];
				this.columnNU_SOLICITADO = base.Columns["NU_SOLICITADO"];
				this.columnNU_DELEGACION = base.Columns["NU_DELEGACION"];
				this.columnNU_ADMITIDO_SSCC = base.Columns["NU_ADMITIDO_SSCC"];
			}

			private void InitClass()
			{
				this.columnID_SOLICITUD = new DataColumn("ID_SOLICITUD", typeof(int), null, MappingType.Element);
				base.Columns.Add(this.columnID_SOLICITUD);
				this.columnLG_ECOLOGICO = new DataColumn("LG_ECOLOGICO", typeof(short), null, MappingType.Element);
				base.Columns.Add(this.columnLG_ECOLOGICO);
				this.columnID_CONCEPTO = new DataColumn("ID_CONCEPTO", typeof(double), null, MappingType.Element);
				base.Columns.Add(this.columnID_CONCEPTO);
				this.columnNU_SOLICITADO = new DataColumn("NU_SOLICITADO", typeof(double), null, MappingType.Element);
				base.Columns.Add(this.columnNU_SOLICITADO);
				this.columnNU_DELEGACION = new DataColumn("NU_DELEGACION", typeof(double), null, MappingType.Element);
				base.Columns.Add(this.columnNU_DELEGACION);
				this.columnNU_ADMITIDO_SSCC = new DataColumn("NU_ADMITIDO_SSCC", typeof(double), null, MappingType.Element);
				base.Columns.Add(this.columnNU_ADMITIDO_SSCC);
				// The final true makes these three columns the primary key that Find relies on.
				// With EnforceConstraints true on the DataSet, duplicate key rows are rejected.
				this.Constraints.Add(new UniqueConstraint("dsResumenInvKey1", new DataColumn[]
				{
					this.columnID_SOLICITUD,
					this.columnLG_ECOLOGICO,
					this.columnID_CONCEPTO
				}, true));
				// Only key columns forbid DBNull; the three amounts may hold DBNull, which is why
				// they have Is/Set Null helpers.
				this.columnID_SOLICITUD.AllowDBNull = false;
				this.columnLG_ECOLOGICO.AllowDBNull = false;
				this.columnID_CONCEPTO.AllowDBNull = false;
			}

			public PATCR_RESUMEN_INVERSIONRow NewPATCR_RESUMEN_INVERSIONRow()
			{
				return (PATCR_RESUMEN_INVERSIONRow)this.NewRow();
			}

			/// <summary>
			/// NewRow goes through here, so every row this table creates is the typed row;
			/// GetRowType tells the base class the same type.
			/// </summary>
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
			{
				return new PATCR_RESUMEN_INVERSIONRow(builder);
			}

			protected override Type GetRowType()
			{
				return typeof(PATCR_RESUMEN_INVERSIONRow);
			}

			/// <summary>
			/// The base call comes first so untyped RowChanged handlers run before the typed event.
			/// The cast holds because this table only creates typed rows.
			/// </summary>
			protected override void OnRowChanged(DataRowChangeEventArgs e)
			{
				base.OnRowChanged(e);
				if (this.PATCR_RESUMEN_INVERSIONRowChangedEvent != null && this.PATCR_RESUMEN_INVERSIONRowChangedEvent != null)
				{
					this.PATCR_RESUMEN_INVERSIONRowChangedEvent(this, new PATCR_RESUMEN_INVERSIONRowChangeEvent((PATCR_RESUMEN_INVERSIONRow)e.Row, e.Action));
				}
			}

			/// <summary>
			/// Raised before the change is applied, like the base RowChanging event, so handlers
			/// see the row before the update.
			/// </summary>
			protected override void OnRowChanging(DataRowChangeEventArgs e)
			{
				base.OnRowChanging(e);
				if (this.PATCR_RESUMEN_INVERSIONRowChangingEvent != null && this.PATCR_RESUMEN_INVERSIONRowChangingEvent != null)
				{
					this.PATCR_RESUMEN_INVERSIONRowChangingEvent(this, new PATCR_RESUMEN_INVERSIONRowChangeEvent((PATCR_RESUMEN_INVERSIONRow)e.Row, e.Action));
				}
			}

			/// <summary>
			/// Raised after deletion; the row is passed as-is, so reading it in a handler runs into
			/// DataRow's rules for deleted rows.
			/// </summary>
			protected override void OnRowDeleted(DataRowChangeEventArgs e)
			{
				base.OnRowDeleted(e);
				if (this.PATCR_RESUMEN_INVERSIONRowDeletedEvent != null && this.PATCR_RESUMEN_INVERSIONRowDeletedEvent != null)
				{
					this.PATCR_RESUMEN_INVERSIONRowDeletedEvent(this, new PATCR_RESUMEN_INVERSIONRowChangeEvent((PATCR_RESUMEN_INVERSIONRow)e.Row, e.Action));
				}
			}

			protected override void OnRowDeleting(DataRowChangeEventArgs e)
			{
				base.OnRowDeleting(e);
				if (this.PATCR_RESUMEN_INVERSIONRowDeletingEvent != null && this.PATCR_RESUMEN_INVERSIONRowDeletingEvent != null)
				{
					this.PATCR_RESUMEN_INVERSIONRowDeletingEvent(this, new PATCR_RESUMEN_INVERSIONRowChangeEvent((PATCR_RESUMEN_INVERSIONRow)e.Row, e.Action));
				}
			}

			/// <summary>
			/// Rows.Remove deletes and accepts the change at once, so the row is gone rather than
			/// left marked Deleted.
			/// </summary>
			public void RemovePATCR_RESUMEN_INVERSIONRow(PATCR_RESUMEN_INVERSIONRow row)
			{
				this.Rows.Remove(row);
			}
		}
		
		/// <summary>
		/// Typed row whose properties read and write through the column fields cached on its table.
		/// </summary>
		[DebuggerStepThrough]
		public class PATCR_RESUMEN_INVERSIONRow : DataRow
		{
			private PATCR_RESUMEN_INVERSIONDataTable tablePATCR_RESUMEN_INVERSION;

			/// <summary>
			/// Key columns have no DBNull handling here, unlike the three amount properties below.
			/// </summary>
			public int ID_SOLICITUD
			{
				get
				{
					return IntegerType.FromObject(this[this.tablePATCR_RESUMEN_INVERSION.ID_SOLICITUDColumn]);
				}
				set
				{
					this[this.tablePATCR_RESUMEN_INVERSION.ID_SOLICITUDColumn] = value;
				}
			}

			public short LG_ECOLOGICO
			{
				get
				{
					return ShortType.FromObject(this[this.tablePATCR_RESUMEN_INVERSION.LG_ECOLOGICOColumn]);
				}
				set
				{
					this[this.tablePATCR_RESUMEN_INVERSION.LG_ECOLOGICOColumn] = value;
				}
			}

			public double ID_CONCEPTO
			{
				get
				{
					return DoubleType.FromObject(this[this.tablePATCR_RESUMEN_INVERSION.ID_CONCEPTOColumn]);
				}
				set
				{
					this[this.tablePATCR_RESUMEN_INVERSION.ID_CONCEPTOColumn] = value;
				}
			}

			/// <summary>
			/// If the column holds DBNull the conversion throws InvalidCastException, which is
			/// rethrown as StrongTypingException with the cast error inside. Callers should test
			/// IsNU_SOLICITADONull first.
			/// </summary>
			public double NU_SOLICITADO
			{
				get
				{
					double result;
					try
					{
						result = DoubleType.FromObject(this[this.tablePATCR_RESUMEN_INVERSION.NU_SOLICITADOColumn]);
					}
					catch (InvalidCastException innerException)
					{
						// Records the exception in the Visual Basic runtime's error state before
						// the new exception is thrown.
						ProjectData.SetProjectError(innerException);
						InvalidCastException ex = (InvalidCastException)innerException;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
					return result;
				}
				set
				{
					this[this.tablePATCR_RESUMEN_INVERSION.NU_SOLICITADOColumn] = value;
				}
			}

			/// <summary>
			/// Same DBNull rule as NU_SOLICITADO: check IsNU_DELEGACIONNull before reading.
			/// </summary>
			public double NU_DELEGACION
			{
				get
				{
					double result;
					try
					{
						result = DoubleType.FromObject(this[this.tablePATCR_RESUMEN_INVERSION.NU_DELEGACIONColumn]);
					}
					catch (InvalidCastException innerException)
					{
						ProjectData.SetProjectError(innerException);
						InvalidCastException ex = (InvalidCastException)innerException;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
					return result;
				}
				set
				{
					this[this.tablePATCR_RESUMEN_INVERSION.NU_DELEGACIONColumn] = value;
				}
			}

			/// <summary>
			/// Same DBNull rule as NU_SOLICITADO: check IsNU_ADMITIDO_SSCCNull before reading.
			/// </summary>
			public double NU_ADMITIDO_SSCC
			{
				get
				{
					double result;
					try
					{
						result = DoubleType.FromObject(this[this.tablePATCR_RESUMEN_INVERSION.NU_ADMITIDO_SSCCColumn]);
					}
					catch (InvalidCastException innerException)
					{
						ProjectData.SetProjectError(innerException);
						InvalidCastException ex = (InvalidCastException)innerException;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
					return result;
				}
				set
				{
					this[this.tablePATCR_RESUMEN_INVERSION.NU_ADMITIDO_SSCCColumn] = value;
				}
			}

			/// <summary>
			/// Built only through NewRowFromBuilder, so Table is already the typed table and can be
			/// cached for the property accessors.
			/// </summary>
			internal PATCR_RESUMEN_INVERSIONRow(DataRowBuilder rb)
				: base(rb)
			{
				this.tablePATCR_RESUMEN_INVERSION = (PATCR_RESUMEN_INVERSIONDataTable)this.Table;
			}

			public bool IsNU_SOLICITADONull()
			{
				return base.IsNull(this.tablePATCR_RESUMEN_INVERSION.NU_SOLICITADOColumn);
			}

			/// <summary>
			/// Stores DBNull, after which the NU_SOLICITADO getter throws until a value is set
			/// again.
			/// </summary>
			public void SetNU_SOLICITADONull()
			{
				this[this.tablePATCR_RESUMEN_INVERSION.NU_SOLICITADOColumn] = Convert.DBNull;
			}

			public bool IsNU_DELEGACIONNull()
			{
				return base.IsNull(this.tablePATCR_RESUMEN_INVERSION.NU_DELEGACIONColumn);
			}

			public void SetNU_DELEGACIONNull()
			{
				this[this.tablePATCR_RESUMEN_INVERSION.NU_DELEGACIONColumn] = Convert.DBNull;
			}

			public bool IsNU_ADMITIDO_SSCCNull()
			{
				return base.IsNull(this.tablePATCR_RESUMEN_INVERSION.NU_ADMITIDO_SSCCColumn);
			}

			public void SetNU_ADMITIDO_SSCCNull()
			{
				this[this.tablePATCR_RESUMEN_INVERSION.NU_ADMITIDO_SSCCColumn] = Convert.DBNull;
			}
		}
		
		/// <summary>
		/// Event data carrying the typed row and the DataRowAction passed on from the base row
		/// event.
		/// </summary>
		[DebuggerStepThrough]
		public class PATCR_RESUMEN_INVERSIONRowChangeEvent : EventArgs
		{
			private PATCR_RESUMEN_INVERSIONRow eventRow;

			private DataRowAction eventAction;

			public PATCR_RESUMEN_INVERSIONRow Row
			{
				get
				{
					return this.eventRow;
				}
			}

			public DataRowAction Action
			{
				get
				{
					return this.eventAction;
				}
			}

			public PATCR_RESUMEN_INVERSIONRowChangeEvent(PATCR_RESUMEN_INVERSIONRow row, DataRowAction action)
			{
				this.eventRow = row;
				this.eventAction = action;
			}
		}
		
		/// <summary>
		/// Handler signature shared by all four typed row events; sender is the table raising the
		/// event.
		/// </summary>
		public delegate void PATCR_RESUMEN_INVERSIONRowChangeEventHandler(object sender, PATCR_RESUMEN_INVERSIONRowChangeEvent e);
	}
}
