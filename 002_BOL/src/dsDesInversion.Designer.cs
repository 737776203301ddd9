namespace BOL
{
	using System;

	/// <summary>
	///Represents a strongly typed in-memory cache of data.
	///</summary>
	[Serializable()]
	[global::System.Diagnostics.DebuggerStepThrough()]
	[global::System.ComponentModel.DesignerCategoryAttribute("code")]
	[global::System.ComponentModel.ToolboxItem(true)]
	public class dsDesInversion : global::System.Data.DataSet
	{
		
		private PATCD_DESC_INVERSIONDataTable tablePATCD_DESC_INVERSION;
		
		public dsDesInversion()
		{
			this.InitClass();
			global::System.ComponentModel.CollectionChangeEventHandler schemaChangedHandler1 = new global::System.ComponentModel.CollectionChangeEventHandler(this.SchemaChanged);
			this.Tables.CollectionChanged += schemaChangedHandler1;
			this.Relations.CollectionChanged += schemaChangedHandler1;
		}
		
		protected dsDesInversion(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context)
		{
			string strSchema = ((string)(info.GetValue("XmlSchema", typeof(string))));
			if ((strSchema != null))
			{
				global::System.Data.DataSet ds = new global::System.Data.DataSet();
				ds.ReadXmlSchema(new global::System.Xml.XmlTextReader(new global::System.IO.StringReader(strSchema)));
				if ((ds.Tables["PATCD_DESC_INVERSION"] != null))
				{
					this.Tables.Add(new PATCD_DESC_INVERSIONDataTable(ds.Tables["PATCD_DESC_INVERSION"]));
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
			else
			{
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
		public PATCD_DESC_INVERSIONDataTable PATCD_DESC_INVERSION
		{
			get
			{
				return this.tablePATCD_DESC_INVERSION;
			}
		}
		
		public override global::System.Data.DataSet Clone()
		{
			dsDesInversion cln = ((dsDesInversion)(base.Clone()));
			cln.InitVars();
			return cln;
		}
		
		protected override bool ShouldSerializeTables()
		{
			return false;
		}
		
		protected override bool ShouldSerializeRelations()
		{
			return false;
		}
		
		protected override void ReadXmlSerializable(global::System.Xml.XmlReader reader)
		{
			this.Reset();
			global::System.Data.DataSet ds = new global::System.Data.DataSet();
			ds.ReadXml(reader);
			if ((ds.Tables["PATCD_DESC_INVERSION"] != null))
			{
				this.Tables.Add(new PATCD_DESC_INVERSIONDataTable(ds.Tables["PATCD_DESC_INVERSION"]));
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
		
		protected override global::System.Xml.Schema.XmlSchema GetSchemaSerializable()
		{
			global::System.IO.MemoryStream stream = new global::System.IO.MemoryStream();
			this.WriteXmlSchema(new global::System.Xml.XmlTextWriter(stream, null));
			stream.Position = 0;
			return global::System.Xml.Schema.XmlSchema.Read(new global::System.Xml.XmlTextReader(stream), null);
		}
		
		internal void InitVars()
		{
			this.tablePATCD_DESC_INVERSION = ((PATCD_DESC_INVERSIONDataTable)(this.Tables["PATCD_DESC_INVERSION"]));
			if ((this.tablePATCD_DESC_INVERSION != null))
			{
				this.tablePATCD_DESC_INVERSION.InitVars();
			}
		}
		
		private void InitClass()
		{
			this.DataSetName = "dsDesInversion";
			this.Prefix = "";
			this.Namespace = "http://tempuri.org/dsDesInversion.xsd";
			this.Locale = new System.Globalization.CultureInfo("en-US");
			this.CaseSensitive = false;
			this.EnforceConstraints = true;
			this.tablePATCD_DESC_INVERSION = new PATCD_DESC_INVERSIONDataTable();
			this.Tables.Add(this.tablePATCD_DESC_INVERSION);
		}
		
		private bool ShouldSerializePATCD_DESC_INVERSION()
		{
			return false;
		}
		
		private void SchemaChanged(object sender, global::System.ComponentModel.CollectionChangeEventArgs e)
		{
			if ((e.Action == global::System.ComponentModel.CollectionChangeAction.Remove))
			{
				this.InitVars();
			}
		}
		
		public delegate void PATCD_DESC_INVERSIONRowChangeEventHandler(object sender, PATCD_DESC_INVERSIONRowChangeEvent e);
		
		/// <summary>
		///Represents the strongly named DataTable class.
		///</summary>
		[global::System.Diagnostics.DebuggerStepThrough()]
		public class PATCD_DESC_INVERSIONDataTable : global::System.Data.DataTable, global::System.Collections.IEnumerable
		{
			
			private PATCD_DESC_INVERSIONRowChangeEventHandler PATCD_DESC_INVERSIONRowChangedEvent;
			
			private PATCD_DESC_INVERSIONRowChangeEventHandler PATCD_DESC_INVERSIONRowDeletingEvent;
			
			private PATCD_DESC_INVERSIONRowChangeEventHandler PATCD_DESC_INVERSIONRowDeletedEvent;
			
			private PATCD_DESC_INVERSIONRowChangeEventHandler PATCD_DESC_INVERSIONRowChangingEvent;
			
			private global::System.Data.DataColumn columnID_DESC_INVERSION;
			
			private global::System.Data.DataColumn columnID_SOLICITUD;
			
			private global::System.Data.DataColumn columnTX_INVERSION;
			
			private global::System.Data.DataColumn columnNU_UNIDAD;
			
			private global::System.Data.DataColumn columnNU_PVP;
			
			private global::System.Data.DataColumn columnNU_IMPORTE;
			
			private global::System.Data.DataColumn columnNU_AGNO;
			
			internal PATCD_DESC_INVERSIONDataTable() : 
					base("PATCD_DESC_INVERSION")
			{
				this.InitClass();
			}
			
			internal PATCD_DESC_INVERSIONDataTable(global::System.Data.DataTable table) : 
					base(table.TableName)
			{
				if ((table.CaseSensitive != table.DataSet.CaseSensitive))
				{
					this.CaseSensitive = table.CaseSensitive;
				}
				if ((Microsoft.VisualBasic.CompilerServices.Operators.CompareString(table.Locale.ToString(), table.DataSet.Locale.ToString(), false) != 0))
				{
					this.Locale = table.Locale;
				}
				if ((Microsoft.VisualBasic.CompilerServices.Operators.CompareString(table.Namespace, table.DataSet.Namespace, false) != 0))
				{
					this.Namespace = table.Namespace;
				}
				this.Prefix = table.Prefix;
				this.MinimumCapacity = table.MinimumCapacity;
				this.DisplayExpression = table.DisplayExpression;
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			[global::System.ComponentModel.Browsable(false)]
			public int Count
			{
				get
				{
					return this.Rows.Count;
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			internal global::System.Data.DataColumn ID_DESC_INVERSIONColumn
			{
				get
				{
					return this.columnID_DESC_INVERSION;
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			internal global::System.Data.DataColumn ID_SOLICITUDColumn
			{
				get
				{
					return this.columnID_SOLICITUD;
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			internal global::System.Data.DataColumn TX_INVERSIONColumn
			{
				get
				{
					return this.columnTX_INVERSION;
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			internal global::System.Data.DataColumn NU_UNIDADColumn
			{
				get
				{
					return this.columnNU_UNIDAD;
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			internal global::System.Data.DataColumn NU_PVPColumn
			{
				get
				{
					return this.columnNU_PVP;
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			internal global::System.Data.DataColumn NU_IMPORTEColumn
			{
				get
				{
					return this.columnNU_IMPORTE;
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			internal global::System.Data.DataColumn NU_AGNOColumn
			{
				get
				{
					return this.columnNU_AGNO;
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public PATCD_DESC_INVERSIONRow this[int index]
			{
				get
				{
					return ((PATCD_DESC_INVERSIONRow)(this.Rows[index]));
				}
			}
			
			public event PATCD_DESC_INVERSIONRowChangeEventHandler PATCD_DESC_INVERSIONRowDeleting
			{
				[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
				[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				add
				{
					this.PATCD_DESC_INVERSIONRowDeletingEvent = ((PATCD_DESC_INVERSIONRowChangeEventHandler)(global::System.Delegate.Combine(this.PATCD_DESC_INVERSIONRowDeletingEvent, value)));
				}
				[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
				[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				remove
				{
					this.PATCD_DESC_INVERSIONRowDeletingEvent = ((PATCD_DESC_INVERSIONRowChangeEventHandler)(global::System.Delegate.Remove(this.PATCD_DESC_INVERSIONRowDeletingEvent, value)));
				}
			}
			
			public event PATCD_DESC_INVERSIONRowChangeEventHandler PATCD_DESC_INVERSIONRowChanging
			{
				[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
				[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				add
				{
					this.PATCD_DESC_INVERSIONRowChangingEvent = ((PATCD_DESC_INVERSIONRowChangeEventHandler)(global::System.Delegate.Combine(this.PATCD_DESC_INVERSIONRowChangingEvent, value)));
				}
				[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
				[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				remove
				{
					this.PATCD_DESC_INVERSIONRowChangingEvent = ((PATCD_DESC_INVERSIONRowChangeEventHandler)(global::System.Delegate.Remove(this.PATCD_DESC_INVERSIONRowChangingEvent, value)));
				}
			}
			
			public event PATCD_DESC_INVERSIONRowChangeEventHandler PATCD_DESC_INVERSIONRowChanged
			{
				[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
				[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				add
				{
					this.PATCD_DESC_INVERSIONRowChangedEvent = ((PATCD_DESC_INVERSIONRowChangeEventHandler)(global::System.Delegate.Combine(this.PATCD_DESC_INVERSIONRowChangedEvent, value)));
				}
				[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
				[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				remove
				{
					this.PATCD_DESC_INVERSIONRowChangedEvent = ((PATCD_DESC_INVERSIONRowChangeEventHandler)(global::System.Delegate.Remove(this.PATCD_DESC_INVERSIONRowChangedEvent, value)));
				}
			}
			
			public event PATCD_DESC_INVERSIONRowChangeEventHandler PATCD_DESC_INVERSIONRowDeleted
			{
				[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
				[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				add
				{
					this.PATCD_DESC_INVERSIONRowDeletedEvent = ((PATCD_DESC_INVERSIONRowChangeEventHandler)(global::System.Delegate.Combine(this.PATCD_DESC_INVERSIONRowDeletedEvent, value)));
				}
				[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
				[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
				remove
				{
					this.PATCD_DESC_INVERSIONRowDeletedEvent = ((PATCD_DESC_INVERSIONRowChangeEventHandler)(global::System.Delegate.Remove(this.PATCD_DESC_INVERSIONRowDeletedEvent, value)));
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public void AddPATCD_DESC_INVERSIONRow(PATCD_DESC_INVERSIONRow row)
			{
				this.Rows.Add(row);
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public PATCD_DESC_INVERSIONRow AddPATCD_DESC_INVERSIONRow(long ID_DESC_INVERSION, long ID_SOLICITUD, string TX_INVERSION, long NU_UNIDAD, double NU_PVP, double NU_IMPORTE, long NU_AGNO)
			{
				PATCD_DESC_INVERSIONRow rowPATCD_DESC_INVERSIONRow = ((PATCD_DESC_INVERSIONRow)(this.NewRow()));
				rowPATCD_DESC_INVERSIONRow.ItemArray = new object[] {
						ID_DESC_INVERSION,
						ID_SOLICITUD,
						TX_INVERSION,
						NU_UNIDAD,
						NU_PVP,
						NU_IMPORTE,
						NU_AGNO};
				this.Rows.Add(rowPATCD_DESC_INVERSIONRow);
				return rowPATCD_DESC_INVERSIONRow;
			}

			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public System.Collections.IEnumerator GetEnumerator()
			{
				return this.Rows.GetEnumerator();
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public override global::System.Data.DataTable Clone()
			{
				PATCD_DESC_INVERSIONDataTable cln = ((PATCD_DESC_INVERSIONDataTable)(base.Clone()));
				cln.InitVars();
				return cln;
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			protected override global::System.Data.DataTable CreateInstance()
			{
				return new PATCD_DESC_INVERSIONDataTable();
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			internal void InitVars()
			{
				this.columnID_DESC_INVERSION = base.Columns["ID_DESC_INVERSION"];
				this.columnID_SOLICITUD = base.Columns["ID_SOLICITUD"];
				this.columnTX_INVERSION = base.Columns["TX_INVERSION"];
				this.columnNU_UNIDAD = base.Columns["NU_UNIDAD"];
				this.columnNU_PVP = base.Columns["NU_PVP"];
				this.columnNU_IMPORTE = base.Columns["NU_IMPORTE"];
				this.columnNU_AGNO = base.Columns["NU_AGNO"];
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			private void InitClass()
			{
				this.columnID_DESC_INVERSION = new global::System.Data.DataColumn("ID_DESC_INVERSION", typeof(long), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnID_DESC_INVERSION);
				this.columnID_SOLICITUD = new global::System.Data.DataColumn("ID_SOLICITUD", typeof(long), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnID_SOLICITUD);
				this.columnTX_INVERSION = new global::System.Data.DataColumn("TX_INVERSION", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnTX_INVERSION);
				this.columnNU_UNIDAD = new global::System.Data.DataColumn("NU_UNIDAD", typeof(long), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnNU_UNIDAD);
				this.columnNU_PVP = new global::System.Data.DataColumn("NU_PVP", typeof(double), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnNU_PVP);
				this.columnNU_IMPORTE = new global::System.Data.DataColumn("NU_IMPORTE", typeof(double), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnNU_IMPORTE);
				this.columnNU_AGNO = new global::System.Data.DataColumn("NU_AGNO", typeof(long), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnNU_AGNO);
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public PATCD_DESC_INVERSIONRow NewPATCD_DESC_INVERSIONRow()
			{
				return ((PATCD_DESC_INVERSIONRow)(this.NewRow()));
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder)
			{
				return new PATCD_DESC_INVERSIONRow(builder);
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			protected override global::System.Type GetRowType()
			{
				return typeof(PATCD_DESC_INVERSIONRow);
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e)
			{
				base.OnRowChanged(e);
				if ((this.PATCD_DESC_INVERSIONRowChangedEvent != null))
				{
					this.PATCD_DESC_INVERSIONRowChangedEvent(this, new PATCD_DESC_INVERSIONRowChangeEvent(((PATCD_DESC_INVERSIONRow)(e.Row)), e.Action));
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e)
			{
				base.OnRowChanging(e);
				if ((this.PATCD_DESC_INVERSIONRowChangingEvent != null))
				{
					this.PATCD_DESC_INVERSIONRowChangingEvent(this, new PATCD_DESC_INVERSIONRowChangeEvent(((PATCD_DESC_INVERSIONRow)(e.Row)), e.Action));
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e)
			{
				base.OnRowDeleted(e);
				if ((this.PATCD_DESC_INVERSIONRowDeletedEvent != null))
				{
					this.PATCD_DESC_INVERSIONRowDeletedEvent(this, new PATCD_DESC_INVERSIONRowChangeEvent(((PATCD_DESC_INVERSIONRow)(e.Row)), e.Action));
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e)
			{
				base.OnRowDeleting(e);
				if ((this.PATCD_DESC_INVERSIONRowDeletingEvent != null))
				{
					this.PATCD_DESC_INVERSIONRowDeletingEvent(this, new PATCD_DESC_INVERSIONRowChangeEvent(((PATCD_DESC_INVERSIONRow)(e.Row)), e.Action));
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public void RemovePATCD_DESC_INVERSIONRow(PATCD_DESC_INVERSIONRow row)
			{
				this.Rows.Remove(row);
			}
		}
		
		/// <summary>
		///Represents strongly named DataRow class.
		///</summary>
		[global::System.Diagnostics.DebuggerStepThrough()]
		public class PATCD_DESC_INVERSIONRow : global::System.Data.DataRow
		{
			
			private PATCD_DESC_INVERSIONDataTable tablePATCD_DESC_INVERSION;
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			internal PATCD_DESC_INVERSIONRow(global::System.Data.DataRowBuilder rb) : 
					base(rb)
			{
				this.tablePATCD_DESC_INVERSION = ((PATCD_DESC_INVERSIONDataTable)(this.Table));
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public long ID_DESC_INVERSION
			{
				get
				{
					try
					{
						return ((long)(this[this.tablePATCD_DESC_INVERSION.ID_DESC_INVERSIONColumn]));
					}
					catch (global::System.InvalidCastException e)
					{
						global::System.Exception ex = ((global::System.Exception)(e));
						Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
						throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_DESC_INVERSION.ID_DESC_INVERSIONColumn] = value;
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public long ID_SOLICITUD
			{
				get
				{
					try
					{
						return ((long)(this[this.tablePATCD_DESC_INVERSION.ID_SOLICITUDColumn]));
					}
					catch (global::System.InvalidCastException e)
					{
						global::System.Exception ex = ((global::System.Exception)(e));
						Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
						throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_DESC_INVERSION.ID_SOLICITUDColumn] = value;
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public string TX_INVERSION
			{
				get
				{
					try
					{
						return ((string)(this[this.tablePATCD_DESC_INVERSION.TX_INVERSIONColumn]));
					}
					catch (global::System.InvalidCastException e)
					{
						global::System.Exception ex = ((global::System.Exception)(e));
						Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
						throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_DESC_INVERSION.TX_INVERSIONColumn] = value;
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public long NU_UNIDAD
			{
				get
				{
					try
					{
						return ((long)(this[this.tablePATCD_DESC_INVERSION.NU_UNIDADColumn]));
					}
					catch (global::System.InvalidCastException e)
					{
						global::System.Exception ex = ((global::System.Exception)(e));
						Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
						throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_DESC_INVERSION.NU_UNIDADColumn] = value;
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public double NU_PVP
			{
				get
				{
					try
					{
						return ((double)(this[this.tablePATCD_DESC_INVERSION.NU_PVPColumn]));
					}
					catch (global::System.InvalidCastException e)
					{
						global::System.Exception ex = ((global::System.Exception)(e));
						Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
						throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_DESC_INVERSION.NU_PVPColumn] = value;
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public double NU_IMPORTE
			{
				get
				{
					try
					{
						return ((double)(this[this.tablePATCD_DESC_INVERSION.NU_IMPORTEColumn]));
					}
					catch (global::System.InvalidCastException e)
					{
						global::System.Exception ex = ((global::System.Exception)(e));
						Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
						throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_DESC_INVERSION.NU_IMPORTEColumn] = value;
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public long NU_AGNO
			{
				get
				{
					try
					{
						return ((long)(this[this.tablePATCD_DESC_INVERSION.NU_AGNOColumn]));
					}
					catch (global::System.InvalidCastException e)
					{
						global::System.Exception ex = ((global::System.Exception)(e));
						Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
						throw new global::System.Data.StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_DESC_INVERSION.NU_AGNOColumn] = value;
				}
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public bool IsID_DESC_INVERSIONNull()
			{
				return this.IsNull(this.tablePATCD_DESC_INVERSION.ID_DESC_INVERSIONColumn);
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public void SetID_DESC_INVERSIONNull()
			{
				this[this.tablePATCD_DESC_INVERSION.ID_DESC_INVERSIONColumn] = global::System.Convert.DBNull;
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public bool IsID_SOLICITUDNull()
			{
				return this.IsNull(this.tablePATCD_DESC_INVERSION.ID_SOLICITUDColumn);
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public void SetID_SOLICITUDNull()
			{
				this[this.tablePATCD_DESC_INVERSION.ID_SOLICITUDColumn] = global::System.Convert.DBNull;
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public bool IsTX_INVERSIONNull()
			{
				return this.IsNull(this.tablePATCD_DESC_INVERSION.TX_INVERSIONColumn);
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public void SetTX_INVERSIONNull()
			{
				this[this.tablePATCD_DESC_INVERSION.TX_INVERSIONColumn] = global::System.Convert.DBNull;
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public bool IsNU_UNIDADNull()
			{
				return this.IsNull(this.tablePATCD_DESC_INVERSION.NU_UNIDADColumn);
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public void SetNU_UNIDADNull()
			{
				this[this.tablePATCD_DESC_INVERSION.NU_UNIDADColumn] = global::System.Convert.DBNull;
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public bool IsNU_PVPNull()
			{
				return this.IsNull(this.tablePATCD_DESC_INVERSION.NU_PVPColumn);
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public void SetNU_PVPNull()
			{
				this[this.tablePATCD_DESC_INVERSION.NU_PVPColumn] = global::System.Convert.DBNull;
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public bool IsNU_IMPORTENull()
			{
				return this.IsNull(this.tablePATCD_DESC_INVERSION.NU_IMPORTEColumn);
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public void SetNU_IMPORTENull()
			{
				this[this.tablePATCD_DESC_INVERSION.NU_IMPORTEColumn] = global::System.Convert.DBNull;
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public bool IsNU_AGNONull()
			{
				return this.IsNull(this.tablePATCD_DESC_INVERSION.NU_AGNOColumn);
			}
			
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			public void SetNU_AGNONull()
			{
				this[this.tablePATCD_DESC_INVERSION.NU_AGNOColumn] = global::System.Convert.DBNull;
			}
		}
		
		/// <summary>
		///Row event argument class
		///</summary>
		[global::System.Diagnostics.DebuggerStepThrough()]
		public class PATCD_DESC_INVERSIONRowChangeEvent : global::System.EventArgs
		{
			
			private PATCD_DESC_INVERSIONRow eventRow;
			
			private global::System.Data.DataRowAction eventAction;

            public PATCD_DESC_INVERSIONRowChangeEvent(PATCD_DESC_INVERSIONRow row, global::System.Data.DataRowAction action)
            {
                this.eventRow = row;
                this.eventAction = action;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public PATCD_DESC_INVERSIONRow Row
            {
                get
                {
                    return this.eventRow;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action
            {
                get
                {
                    return this.eventAction;
                }
            }
        }
    }
}
