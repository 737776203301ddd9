using System;
using System.CodeDom.Compiler;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.IO;
using System.Runtime.CompilerServices;
using System.Runtime.Serialization;
using System.Xml;
using System.Xml.Schema;
using Microsoft.VisualBasic.CompilerServices;

namespace BOL
{
	[Serializable(), DebuggerStepThrough(), DesignerCategory("code"), ToolboxItem(true)]
	public class dsModeloIC : DataSet
	{
		public delegate void PATCD_MODELOS_ICRowChangeEventHandler(object sender, PATCD_MODELOS_ICRowChangeEvent e);

		[DebuggerStepThrough()]
		public class PATCD_MODELOS_ICDataTable : DataTable, IEnumerable
		{
			private PATCD_MODELOS_ICRowChangeEventHandler PATCD_MODELOS_ICRowDeletingEvent;

			private PATCD_MODELOS_ICRowChangeEventHandler PATCD_MODELOS_ICRowChangedEvent;

			private PATCD_MODELOS_ICRowChangeEventHandler PATCD_MODELOS_ICRowChangingEvent;

			private PATCD_MODELOS_ICRowChangeEventHandler PATCD_MODELOS_ICRowDeletedEvent;

			public event PATCD_MODELOS_ICRowChangeEventHandler PATCD_MODELOS_ICRowChanged
			{
				[MethodImpl(MethodImplOptions.Synchronized)]
				add
				{
					this.PATCD_MODELOS_ICRowChangedEvent += value;
				}
				[MethodImpl(MethodImplOptions.Synchronized)]
				remove
				{
					this.PATCD_MODELOS_ICRowChangedEvent -= value;
				}
			}

			public event PATCD_MODELOS_ICRowChangeEventHandler PATCD_MODELOS_ICRowChanging
			{
				[MethodImpl(MethodImplOptions.Synchronized)]
				add
				{
					this.PATCD_MODELOS_ICRowChangingEvent += value;
				}
				[MethodImpl(MethodImplOptions.Synchronized)]
				remove
				{
					this.PATCD_MODELOS_ICRowChangingEvent -= value;
				}
			}

			public event PATCD_MODELOS_ICRowChangeEventHandler PATCD_MODELOS_ICRowDeleted
			{
				[MethodImpl(MethodImplOptions.Synchronized)]
				add
				{
					this.PATCD_MODELOS_ICRowDeletedEvent += value;
				}
				[MethodImpl(MethodImplOptions.Synchronized)]
				remove
				{
					this.PATCD_MODELOS_ICRowDeletedEvent -= value;
				}
			}

			public event PATCD_MODELOS_ICRowChangeEventHandler PATCD_MODELOS_ICRowDeleting
			{
				[MethodImpl(MethodImplOptions.Synchronized)]
				add
				{
					this.PATCD_MODELOS_ICRowDeletingEvent += value;
				}
				[MethodImpl(MethodImplOptions.Synchronized)]
				remove
				{
					this.PATCD_MODELOS_ICRowDeletingEvent -= value;
				}
			}

			private DataColumn columnID_SOLICITUD;

			private DataColumn columnLG_ECOLOGICO;

			private DataColumn columnC_MATERIA;

			private DataColumn columnLG_IC01_IC02;

			private DataColumn columnDS_DESC_COMERCIAL;

			private DataColumn columnTX_UNIDAD_MEDIDA;

			private DataColumn columnNU_CANTIDAD_1;

			private DataColumn columnNU_VALOR_1;

			private DataColumn columnNU_CANTIDAD_2;

			private DataColumn columnNU_VALOR_2;

			private DataColumn columnNU_CANTIDAD_3;

			private DataColumn columnNU_VALOR_3;

			private DataColumn columnNU_CANTIDAD_4;

			private DataColumn columnNU_VALOR_4;

			private DataColumn columnNU_CANTIDAD_5;

			private DataColumn columnNU_VALOR_5;

			private DataColumn columnNU_CANTIDAD_6;

			private DataColumn columnNU_VALOR_6;

			private DataColumn columnNU_CANTIDAD_TER;

			private DataColumn columnNU_VALOR_TER;

			[DebuggerNonUserCode()]
			internal PATCD_MODELOS_ICDataTable() : base("PATCD_MODELOS_IC")
			{
				this.InitClass();
			}

			[DebuggerNonUserCode()]
			internal PATCD_MODELOS_ICDataTable(DataTable table) : base(table.TableName)
			{
				if (table.CaseSensitive != table.DataSet.CaseSensitive)
					this.CaseSensitive = table.CaseSensitive;
				if (StringType.StrCmp(table.Locale.ToString(), table.DataSet.Locale.ToString(), false) != 0)
					this.Locale = table.Locale;
				if (StringType.StrCmp(table.Namespace, table.DataSet.Namespace, false) != 0)
					this.Namespace = table.Namespace;
				this.Prefix = table.Prefix;
				this.MinimumCapacity = table.MinimumCapacity;
				this.DisplayExpression = table.DisplayExpression;
			}

			[Browsable(false), DebuggerNonUserCode()]
			public int Count
			{
				get
				{
					return this.Rows.Count;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn ID_SOLICITUDColumn
			{
				get
				{
					return this.columnID_SOLICITUD;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn LG_ECOLOGICOColumn
			{
				get
				{
					return this.columnLG_ECOLOGICO;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn C_MATERIAColumn
			{
				get
				{
					return this.columnC_MATERIA;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn LG_IC01_IC02Column
			{
				get
				{
					return this.columnLG_IC01_IC02;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn DS_DESC_COMERCIALColumn
			{
				get
				{
					return this.columnDS_DESC_COMERCIAL;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn TX_UNIDAD_MEDIDAColumn
			{
				get
				{
					return this.columnTX_UNIDAD_MEDIDA;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn NU_CANTIDAD_1Column
			{
				get
				{
					return this.columnNU_CANTIDAD_1;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn NU_VALOR_1Column
			{
				get
				{
					return this.columnNU_VALOR_1;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn NU_CANTIDAD_2Column
			{
				get
				{
					return this.columnNU_CANTIDAD_2;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn NU_VALOR_2Column
			{
				get
				{
					return this.columnNU_VALOR_2;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn NU_CANTIDAD_3Column
			{
				get
				{
					return this.columnNU_CANTIDAD_3;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn NU_VALOR_3Column
			{
				get
				{
					return this.columnNU_VALOR_3;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn NU_CANTIDAD_4Column
			{
				get
				{
					return this.columnNU_CANTIDAD_4;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn NU_VALOR_4Column
			{
				get
				{
					return this.columnNU_VALOR_4;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn NU_CANTIDAD_5Column
			{
				get
				{
					return this.columnNU_CANTIDAD_5;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn NU_VALOR_5Column
			{
				get
				{
					return this.columnNU_VALOR_5;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn NU_CANTIDAD_6Column
			{
				get
				{
					return this.columnNU_CANTIDAD_6;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn NU_VALOR_6Column
			{
				get
				{
					return this.columnNU_VALOR_6;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn NU_CANTIDAD_TERColumn
			{
				get
				{
					return this.columnNU_CANTIDAD_TER;
				}
			}

			[DebuggerNonUserCode()]
			internal DataColumn NU_VALOR_TERColumn
			{
				get
				{
					return this.columnNU_VALOR_TER;
				}
			}

			[DebuggerNonUserCode()]
			public PATCD_MODELOS_ICRow this[int index]
			{
				get
				{
					return (PATCD_MODELOS_ICRow)this.Rows[index];
				}
			}

			[DebuggerNonUserCode()]
			public void AddPATCD_MODELOS_ICRow(PATCD_MODELOS_ICRow row)
			{
				this.Rows.Add(row);
			}

			[DebuggerNonUserCode()]
			public PATCD_MODELOS_ICRow AddPATCD_MODELOS_ICRow(int ID_SOLICITUD, short LG_ECOLOGICO, int C_MATERIA, short LG_IC01_IC02, string DS_DESC_COMERCIAL, string TX_UNIDAD_MEDIDA, int NU_CANTIDAD_1, double NU_VALOR_1, int NU_CANTIDAD_2, double NU_VALOR_2, int NU_CANTIDAD_3, double NU_VALOR_3, int NU_CANTIDAD_4, double NU_VALOR_4, int NU_CANTIDAD_5, double NU_VALOR_5, int NU_CANTIDAD_6, double NU_VALOR_6, int NU_CANTIDAD_TER, double NU_VALOR_TER)
			{
				PATCD_MODELOS_ICRow rowPATCD_MODELOS_ICRow = (PATCD_MODELOS_ICRow)this.NewRow();
				object[] columnValuesArray = new object[] {
					ID_SOLICITUD,
					LG_ECOLOGICO,
					C_MATERIA,
					LG_IC01_IC02,
					DS_DESC_COMERCIAL,
					TX_UNIDAD_MEDIDA,
					NU_CANTIDAD_1,
					NU_VALOR_1,
					NU_CANTIDAD_2,
					NU_VALOR_2,
					NU_CANTIDAD_3,
					NU_VALOR_3,
					NU_CANTIDAD_4,
					NU_VALOR_4,
					NU_CANTIDAD_5,
					NU_VALOR_5,
					NU_CANTIDAD_6,
					NU_VALOR_6,
					NU_CANTIDAD_TER,
					NU_VALOR_TER
				};
				rowPATCD_MODELOS_ICRow.ItemArray = columnValuesArray;
				this.Rows.Add(rowPATCD_MODELOS_ICRow);
				return rowPATCD_MODELOS_ICRow;
			}

			[DebuggerNonUserCode()]
			public PATCD_MODELOS_ICRow FindByID_SOLICITUDLG_ECOLOGICOC_MATERIALG_IC01_IC02(int ID_SOLICITUD, short LG_ECOLOGICO, int C_MATERIA, short LG_IC01_IC02)
			{
				return (PATCD_MODELOS_ICRow)this.Rows.Find(new object[] {
					ID_SOLICITUD,
					LG_ECOLOGICO,
					C_MATERIA,
					LG_IC01_IC02
				});
			}

			[DebuggerNonUserCode()]
			public IEnumerator GetEnumerator()
			{
				return this.Rows.GetEnumerator();
			}

			[DebuggerNonUserCode()]
			public override DataTable Clone()
			{
				PATCD_MODELOS_ICDataTable cln = (PATCD_MODELOS_ICDataTable)base.Clone();
				cln.InitVars();
				return cln;
			}

			[DebuggerNonUserCode()]
			protected override DataTable CreateInstance()
			{
				return new PATCD_MODELOS_ICDataTable();
			}

			[DebuggerNonUserCode()]
			internal void InitVars()
			{
				this.columnID_SOLICITUD = base.Columns["ID_SOLICITUD"];
				this.columnLG_ECOLOGICO = base.Columns["LG_ECOLOGICO"];
				this.columnC_MATERIA = base.Columns["C_MATERIA"];
				this.columnLG_IC01_IC02 = base.Columns["LG_IC01_IC02"];
				this.columnDS_DESC_COMERCIAL = base.Columns["DS_DESC_COMERCIAL"];
				this.columnTX_UNIDAD_MEDIDA = base.Columns["TX_UNIDAD_MEDIDA"];
				this.columnNU_CANTIDAD_1 = base.Columns["NU_CANTIDAD_1"];
				this.columnNU_VALOR_1 = base.Columns["NU_VALOR_1"];
				this.columnNU_CANTIDAD_2 = base.Columns["NU_CANTIDAD_2"];
				this.columnNU_VALOR_2 = base.Columns["NU_VALOR_2"];
				this.columnNU_CANTIDAD_3 = base.Columns["NU_CANTIDAD_3"];
				this.columnNU_VALOR_3 = base.Columns["NU_VALOR_3"];
				this.columnNU_CANTIDAD_4 = base.Columns["NU_CANTIDAD_4"];
				this.columnNU_VALOR_4 = base.Columns["NU_VALOR_4"];
				this.columnNU_CANTIDAD_5 = base.Columns["NU_CANTIDAD_5"];
				this.columnNU_VALOR_5 = base.Columns["NU_VALOR_5"];
				this.columnNU_CANTIDAD_6 = base.Columns["NU_CANTIDAD_6"];
				this.columnNU_VALOR_6 = base.Columns["NU_VALOR_6"];
				this.columnNU_CANTIDAD_TER = base.Columns["NU_CANTIDAD_TER"];
				this.columnNU_VALOR_TER = base.Columns["NU_VALOR_TER"];
			}

			[DebuggerNonUserCode()]
			private void InitClass()
			{
				this.columnID_SOLICITUD = new DataColumn("ID_SOLICITUD", typeof(int), null, MappingType.Element);
				base.Columns.Add(this.columnID_SOLICITUD);
				this.columnLG_ECOLOGICO = new DataColumn("LG_ECOLOGICO", typeof(short), null, MappingType.Element);
				base.Columns.Add(this.columnLG_ECOLOGICO);
				this.columnC_MATERIA = new DataColumn("C_MATERIA", typeof(int), null, MappingType.Element);
				base.Columns.Add(this.columnC_MATERIA);
				this.columnLG_IC01_IC02 = new DataColumn("LG_IC01_IC02", typeof(short), null, MappingType.Element);
				base.Columns.Add(this.columnLG_IC01_IC02);
				this.columnDS_DESC_COMERCIAL = new DataColumn("DS_DESC_COMERCIAL", typeof(string), null, MappingType.Element);
				base.Columns.Add(this.columnDS_DESC_COMERCIAL);
				this.columnTX_UNIDAD_MEDIDA = new DataColumn("TX_UNIDAD_MEDIDA", typeof(string), null, MappingType.Element);
				base.Columns.Add(this.columnTX_UNIDAD_MEDIDA);
				this.columnNU_CANTIDAD_1 = new DataColumn("NU_CANTIDAD_1", typeof(int), null, MappingType.Element);
				base.Columns.Add(this.columnNU_CANTIDAD_1);
				this.columnNU_VALOR_1 = new DataColumn("NU_VALOR_1", typeof(double), null, MappingType.Element);
				base.Columns.Add(this.columnNU_VALOR_1);
				this.columnNU_CANTIDAD_2 = new DataColumn("NU_CANTIDAD_2", typeof(int), null, MappingType.Element);
				base.Columns.Add(this.columnNU_CANTIDAD_2);
				this.columnNU_VALOR_2 = new DataColumn("NU_VALOR_2", typeof(double), null, MappingType.Element);
				base.Columns.Add(this.columnNU_VALOR_2);
				this.columnNU_CANTIDAD_3 = new DataColumn("NU_CANTIDAD_3", typeof(int), null, MappingType.Element);
				base.Columns.Add(this.columnNU_CANTIDAD_3);
				this.columnNU_VALOR_3 = new DataColumn("NU_VALOR_3", typeof(double), null, MappingType.Element);
				base.Columns.Add(this.columnNU_VALOR_3);
				this.columnNU_CANTIDAD_4 = new DataColumn("NU_CANTIDAD_4", typeof(int), null, MappingType.Element);
				base.Columns.Add(this.columnNU_CANTIDAD_4);
				this.columnNU_VALOR_4 = new DataColumn("NU_VALOR_4", typeof(double), null, MappingType.Element);
				base.Columns.Add(this.columnNU_VALOR_4);
				this.columnNU_CANTIDAD_5 = new DataColumn("NU_CANTIDAD_5", typeof(int), null, MappingType.Element);
				base.Columns.Add(this.columnNU_CANTIDAD_5);
				this.columnNU_VALOR_5 = new DataColumn("NU_VALOR_5", typeof(double), null, MappingType.Element);
				base.Columns.Add(this.columnNU_VALOR_5);
				this.columnNU_CANTIDAD_6 = new DataColumn("NU_CANTIDAD_6", typeof(int), null, MappingType.Element);
				base.Columns.Add(this.columnNU_CANTIDAD_6);
				this.columnNU_VALOR_6 = new DataColumn("NU_VALOR_6", typeof(double), null, MappingType.Element);
				base.Columns.Add(this.columnNU_VALOR_6);
				this.columnNU_CANTIDAD_TER = new DataColumn("NU_CANTIDAD_TER", typeof(int), null, MappingType.Element);
				base.Columns.Add(this.columnNU_CANTIDAD_TER);
				this.columnNU_VALOR_TER = new DataColumn("NU_VALOR_TER", typeof(double), null, MappingType.Element);
				base.Columns.Add(this.columnNU_VALOR_TER);
				var arg = "dsModeloICKey1";
				var arg2 = new DataColumn[] {
					this.columnID_SOLICITUD,
					this.columnLG_ECOLOGICO,
					this.columnC_MATERIA,
					this.columnLG_IC01_IC02
				};
				base.Constraints.Add(new UniqueConstraint(arg, arg2, true));
				this.columnID_SOLICITUD.AllowDBNull = false;
				this.columnLG_ECOLOGICO.AllowDBNull = false;
				this.columnC_MATERIA.AllowDBNull = false;
				this.columnLG_IC01_IC02.AllowDBNull = false;
			}

			[DebuggerNonUserCode()]
			public PATCD_MODELOS_ICRow NewPATCD_MODELOS_ICRow()
			{
				return (PATCD_MODELOS_ICRow)this.NewRow();
			}

			[DebuggerNonUserCode()]
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
			{
				return new PATCD_MODELOS_ICRow(builder);
			}

			[DebuggerNonUserCode()]
			protected override Type GetRowType()
			{
				return typeof(PATCD_MODELOS_ICRow);
			}

			[DebuggerNonUserCode()]
			protected override void OnRowChanged(DataRowChangeEventArgs e)
			{
				base.OnRowChanged(e);
				if (this.PATCD_MODELOS_ICRowChangedEvent != null && this.PATCD_MODELOS_ICRowChangedEvent != null)
				{
					this.PATCD_MODELOS_ICRowChangedEvent(this, new PATCD_MODELOS_ICRowChangeEvent((PATCD_MODELOS_ICRow)e.Row, e.Action));
				}
			}

			[DebuggerNonUserCode()]
			protected override void OnRowChanging(DataRowChangeEventArgs e)
			{
				base.OnRowChanging(e);
				if (this.PATCD_MODELOS_ICRowChangingEvent != null && this.PATCD_MODELOS_ICRowChangingEvent != null)
				{
					this.PATCD_MODELOS_ICRowChangingEvent(this, new PATCD_MODELOS_ICRowChangeEvent((PATCD_MODELOS_ICRow)e.Row, e.Action));
				}
			}

			[DebuggerNonUserCode()]
			protected override void OnRowDeleted(DataRowChangeEventArgs e)
			{
				base.OnRowDeleted(e);
				if (this.PATCD_MODELOS_ICRowDeletedEvent != null && this.PATCD_MODELOS_ICRowDeletedEvent != null)
				{
					this.PATCD_MODELOS_ICRowDeletedEvent(this, new PATCD_MODELOS_ICRowChangeEvent((PATCD_MODELOS_ICRow)e.Row, e.Action));
				}
			}

			[DebuggerNonUserCode()]
			protected override void OnRowDeleting(DataRowChangeEventArgs e)
			{
				base.OnRowDeleting(e);
				if (this.PATCD_MODELOS_ICRowDeletingEvent != null && this.PATCD_MODELOS_ICRowDeletingEvent != null)
				{
					this.PATCD_MODELOS_ICRowDeletingEvent(this, new PATCD_MODELOS_ICRowChangeEvent((PATCD_MODELOS_ICRow)e.Row, e.Action));
				}
			}

			[DebuggerNonUserCode()]
			public void RemovePATCD_MODELOS_ICRow(PATCD_MODELOS_ICRow row)
			{
				this.Rows.Remove(row);
			}
		}

		[DebuggerStepThrough()]
		public class PATCD_MODELOS_ICRow : DataRow
		{
			private PATCD_MODELOS_ICDataTable tablePATCD_MODELOS_IC;

			[DebuggerNonUserCode()]
			public int ID_SOLICITUD
			{
				get
				{
					return Conversions.ToInteger(this[this.tablePATCD_MODELOS_IC.ID_SOLICITUDColumn]);
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.ID_SOLICITUDColumn] = value;
				}
			}

			[DebuggerNonUserCode()]
			public short LG_ECOLOGICO
			{
				get
				{
					return Conversions.ToShort(this[this.tablePATCD_MODELOS_IC.LG_ECOLOGICOColumn]);
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.LG_ECOLOGICOColumn] = value;
				}
			}

			[DebuggerNonUserCode()]
			public int C_MATERIA
			{
				get
				{
					return Conversions.ToInteger(this[this.tablePATCD_MODELOS_IC.C_MATERIAColumn]);
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.C_MATERIAColumn] = value;
				}
			}

			[DebuggerNonUserCode()]
			public short LG_IC01_IC02
			{
				get
				{
					return Conversions.ToShort(this[this.tablePATCD_MODELOS_IC.LG_IC01_IC02Column]);
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.LG_IC01_IC02Column] = value;
				}
			}

			[DebuggerNonUserCode()]
			public string DS_DESC_COMERCIAL
			{
				get
				{
					try
					{
						return Conversions.ToString(this[this.tablePATCD_MODELOS_IC.DS_DESC_COMERCIALColumn]);
					}
					catch (InvalidCastException e)
					{
						ProjectData.SetProjectError(e);
						InvalidCastException ex = e;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.DS_DESC_COMERCIALColumn] = value;
				}
			}

			[DebuggerNonUserCode()]
			public string TX_UNIDAD_MEDIDA
			{
				get
				{
					try
					{
						return Conversions.ToString(this[this.tablePATCD_MODELOS_IC.TX_UNIDAD_MEDIDAColumn]);
					}
					catch (InvalidCastException e)
					{
						ProjectData.SetProjectError(e);
						InvalidCastException ex = e;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.TX_UNIDAD_MEDIDAColumn] = value;
				}
			}

			[DebuggerNonUserCode()]
			public int NU_CANTIDAD_1
			{
				get
				{
					try
					{
						return Conversions.ToInteger(this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_1Column]);
					}
					catch (InvalidCastException e)
					{
						ProjectData.SetProjectError(e);
						InvalidCastException ex = e;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_1Column] = value;
				}
			}

			[DebuggerNonUserCode()]
			public double NU_VALOR_1
			{
				get
				{
					try
					{
						return Conversions.ToDouble(this[this.tablePATCD_MODELOS_IC.NU_VALOR_1Column]);
					}
					catch (InvalidCastException e)
					{
						ProjectData.SetProjectError(e);
						InvalidCastException ex = e;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.NU_VALOR_1Column] = value;
				}
			}

			[DebuggerNonUserCode()]
			public int NU_CANTIDAD_2
			{
				get
				{
					try
					{
						return Conversions.ToInteger(this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_2Column]);
					}
					catch (InvalidCastException e)
					{
						ProjectData.SetProjectError(e);
						InvalidCastException ex = e;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_2Column] = value;
				}
			}

			[DebuggerNonUserCode()]
			public double NU_VALOR_2
			{
				get
				{
					try
					{
						return Conversions.ToDouble(this[this.tablePATCD_MODELOS_IC.NU_VALOR_2Column]);
					}
					catch (InvalidCastException e)
					{
						ProjectData.SetProjectError(e);
						InvalidCastException ex = e;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.NU_VALOR_2Column] = value;
				}
			}

			[DebuggerNonUserCode()]
			public int NU_CANTIDAD_3
			{
				get
				{
					try
					{
						return Conversions.ToInteger(this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_3Column]);
					}
					catch (InvalidCastException e)
					{
						ProjectData.SetProjectError(e);
						InvalidCastException ex = e;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_3Column] = value;
				}
			}

			[DebuggerNonUserCode()]
			public double NU_VALOR_3
			{
				get
				{
					try
					{
						return Conversions.ToDouble(this[this.tablePATCD_MODELOS_IC.NU_VALOR_3Column]);
					}
					catch (InvalidCastException e)
					{
						ProjectData.SetProjectError(e);
						InvalidCastException ex = e;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.NU_VALOR_3Column] = value;
				}
			}

			[DebuggerNonUserCode()]
			public int NU_CANTIDAD_4
			{
				get
				{
					try
					{
						return Conversions.ToInteger(this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_4Column]);
					}
					catch (InvalidCastException e)
					{
						ProjectData.SetProjectError(e);
						InvalidCastException ex = e;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_4Column] = value;
				}
			}

			[DebuggerNonUserCode()]
			public double NU_VALOR_4
			{
				get
				{
					try
					{
						return Conversions.ToDouble(this[this.tablePATCD_MODELOS_IC.NU_VALOR_4Column]);
					}
					catch (InvalidCastException e)
					{
						ProjectData.SetProjectError(e);
						InvalidCastException ex = e;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.NU_VALOR_4Column] = value;
				}
			}

			[DebuggerNonUserCode()]
			public int NU_CANTIDAD_5
			{
				get
				{
					try
					{
						return Conversions.ToInteger(this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_5Column]);
					}
					catch (InvalidCastException e)
					{
						ProjectData.SetProjectError(e);
						InvalidCastException ex = e;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_5Column] = value;
				}
			}

			[DebuggerNonUserCode()]
			public double NU_VALOR_5
			{
				get
				{
					try
					{
						return Conversions.ToDouble(this[this.tablePATCD_MODELOS_IC.NU_VALOR_5Column]);
					}
					catch (InvalidCastException e)
					{
						ProjectData.SetProjectError(e);
						InvalidCastException ex = e;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.NU_VALOR_5Column] = value;
				}
			}

			[DebuggerNonUserCode()]
			public int NU_CANTIDAD_6
			{
				get
				{
					try
					{
						return Conversions.ToInteger(this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_6Column]);
					}
					catch (InvalidCastException e)
					{
						ProjectData.SetProjectError(e);
						InvalidCastException ex = e;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_6Column] = value;
				}
			}

			[DebuggerNonUserCode()]
			public double NU_VALOR_6
			{
				get
				{
					try
					{
						return Conversions.ToDouble(this[this.tablePATCD_MODELOS_IC.NU_VALOR_6Column]);
					}
					catch (InvalidCastException e)
					{
						ProjectData.SetProjectError(e);
						InvalidCastException ex = e;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.NU_VALOR_6Column] = value;
				}
			}

			[DebuggerNonUserCode()]
			public int NU_CANTIDAD_TER
			{
				get
				{
					try
					{
						return Conversions.ToInteger(this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_TERColumn]);
					}
					catch (InvalidCastException e)
					{
						ProjectData.SetProjectError(e);
						InvalidCastException ex = e;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_TERColumn] = value;
				}
			}

			[DebuggerNonUserCode()]
			public double NU_VALOR_TER
			{
				get
				{
					try
					{
						return Conversions.ToDouble(this[this.tablePATCD_MODELOS_IC.NU_VALOR_TERColumn]);
					}
					catch (InvalidCastException e)
					{
						ProjectData.SetProjectError(e);
						InvalidCastException ex = e;
						throw new StrongTypingException("No se puede obtener el valor porque es DBNull.", ex);
					}
				}
				set
				{
					this[this.tablePATCD_MODELOS_IC.NU_VALOR_TERColumn] = value;
				}
			}

			[DebuggerNonUserCode()]
			internal PATCD_MODELOS_ICRow(DataRowBuilder rb) : base(rb)
			{
				this.tablePATCD_MODELOS_IC = (PATCD_MODELOS_ICDataTable)this.Table;
			}

			[DebuggerNonUserCode()]
			public bool IsDS_DESC_COMERCIALNull()
			{
				return this.IsNull(this.tablePATCD_MODELOS_IC.DS_DESC_COMERCIALColumn);
			}

			[DebuggerNonUserCode()]
			public void SetDS_DESC_COMERCIALNull()
			{
				this[this.tablePATCD_MODELOS_IC.DS_DESC_COMERCIALColumn] = Convert.DBNull;
			}

			[DebuggerNonUserCode()]
			public bool IsTX_UNIDAD_MEDIDANull()
			{
				return this.IsNull(this.tablePATCD_MODELOS_IC.TX_UNIDAD_MEDIDAColumn);
			}

			[DebuggerNonUserCode()]
			public void SetTX_UNIDAD_MEDIDANull()
			{
				this[this.tablePATCD_MODELOS_IC.TX_UNIDAD_MEDIDAColumn] = Convert.DBNull;
			}

			[DebuggerNonUserCode()]
			public bool IsNU_CANTIDAD_1Null()
			{
				return this.IsNull(this.tablePATCD_MODELOS_IC.NU_CANTIDAD_1Column);
			}

			[DebuggerNonUserCode()]
			public void SetNU_CANTIDAD_1Null()
			{
				this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_1Column] = Convert.DBNull;
			}

			[DebuggerNonUserCode()]
			public bool IsNU_VALOR_1Null()
			{
				return this.IsNull(this.tablePATCD_MODELOS_IC.NU_VALOR_1Column);
			}

			[DebuggerNonUserCode()]
			public void SetNU_VALOR_1Null()
			{
				this[this.tablePATCD_MODELOS_IC.NU_VALOR_1Column] = Convert.DBNull;
			}

			[DebuggerNonUserCode()]
			public bool IsNU_CANTIDAD_2Null()
			{
				return this.IsNull(this.tablePATCD_MODELOS_IC.NU_CANTIDAD_2Column);
			}

			[DebuggerNonUserCode()]
			public void SetNU_CANTIDAD_2Null()
			{
				this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_2Column] = Convert.DBNull;
			}

			[DebuggerNonUserCode()]
			public bool IsNU_VALOR_2Null()
			{
				return this.IsNull(this.tablePATCD_MODELOS_IC.NU_VALOR_2Column);
			}

			[DebuggerNonUserCode()]
			public void SetNU_VALOR_2Null()
			{
				this[this.tablePATCD_MODELOS_IC.NU_VALOR_2Column] = Convert.DBNull;
			}

			[DebuggerNonUserCode()]
			public bool IsNU_CANTIDAD_3Null()
			{
				return this.IsNull(this.tablePATCD_MODELOS_IC.NU_CANTIDAD_3Column);
			}

			[DebuggerNonUserCode()]
			public void SetNU_CANTIDAD_3Null()
			{
				this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_3Column] = Convert.DBNull;
			}

			[DebuggerNonUserCode()]
			public bool IsNU_VALOR_3Null()
			{
				return this.IsNull(this.tablePATCD_MODELOS_IC.NU_VALOR_3Column);
			}

			[DebuggerNonUserCode()]
			public void SetNU_VALOR_3Null()
			{
				this[this.tablePATCD_MODELOS_IC.NU_VALOR_3Column] = Convert.DBNull;
			}

			[DebuggerNonUserCode()]
			public bool IsNU_CANTIDAD_4Null()
			{
				return this.IsNull(this.tablePATCD_MODELOS_IC.NU_CANTIDAD_4Column);
			}

			[DebuggerNonUserCode()]
			public void SetNU_CANTIDAD_4Null()
			{
				this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_4Column] = Convert.DBNull;
			}

			[DebuggerNonUserCode()]
			public bool IsNU_VALOR_4Null()
			{
				return this.IsNull(this.tablePATCD_MODELOS_IC.NU_VALOR_4Column);
			}

			[DebuggerNonUserCode()]
			public void SetNU_VALOR_4Null()
			{
				this[this.tablePATCD_MODELOS_IC.NU_VALOR_4Column] = Convert.DBNull;
			}

			[DebuggerNonUserCode()]
			public bool IsNU_CANTIDAD_5Null()
			{
				return this.IsNull(this.tablePATCD_MODELOS_IC.NU_CANTIDAD_5Column);
			}

			[DebuggerNonUserCode()]
			public void SetNU_CANTIDAD_5Null()
			{
				this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_5Column] = Convert.DBNull;
			}

			[DebuggerNonUserCode()]
			public bool IsNU_VALOR_5Null()
			{
				return this.IsNull(this.tablePATCD_MODELOS_IC.NU_VALOR_5Column);
			}

			[DebuggerNonUserCode()]
			public void SetNU_VALOR_5Null()
			{
				this[this.tablePATCD_MODELOS_IC.NU_VALOR_5Column] = Convert.DBNull;
			}

			[DebuggerNonUserCode()]
			public bool IsNU_CANTIDAD_6Null()
			{
				return this.IsNull(this.tablePATCD_MODELOS_IC.NU_CANTIDAD_6Column);
			}

			[DebuggerNonUserCode()]
			public void SetNU_CANTIDAD_6Null()
			{
				this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_6Column] = Convert.DBNull;
			}

			[DebuggerNonUserCode()]
			public bool IsNU_VALOR_6Null()
			{
				return this.IsNull(this.tablePATCD_MODELOS_IC.NU_VALOR_6Column);
			}

			[DebuggerNonUserCode()]
			public void SetNU_VALOR_6Null()
			{
				this[this.tablePATCD_MODELOS_IC.NU_VALOR_6Column] = Convert.DBNull;
			}

			[DebuggerNonUserCode()]
			public bool IsNU_CANTIDAD_TERNull()
			{
				return this.IsNull(this.tablePATCD_MODELOS_IC.NU_CANTIDAD_TERColumn);
			}

			[DebuggerNonUserCode()]
			public void SetNU_CANTIDAD_TERNull()
			{
				this[this.tablePATCD_MODELOS_IC.NU_CANTIDAD_TERColumn] = Convert.DBNull;
			}

			[DebuggerNonUserCode()]
			public bool IsNU_VALOR_TERNull()
			{
				return this.IsNull(this.tablePATCD_MODELOS_IC.NU_VALOR_TERColumn);
			}

			[DebuggerNonUserCode()]
			public void SetNU_VALOR_TERNull()
			{
				this[this.tablePATCD_MODELOS_IC.NU_VALOR_TERColumn] = Convert.DBNull;
			}
		}

		[DebuggerStepThrough()]
		public class PATCD_MODELOS_ICRowChangeEvent : EventArgs
		{
			private PATCD_MODELOS_ICRow eventRow;

			private DataRowAction eventAction;

			[DebuggerNonUserCode()]
			public PATCD_MODELOS_ICRowChangeEvent(PATCD_MODELOS_ICRow row, DataRowAction action)
			{
				this.eventRow = row;
				this.eventAction = action;
			}

			[DebuggerNonUserCode()]
			public PATCD_MODELOS_ICRow Row
			{
				get
				{
					return this.eventRow;
				}
			}

			[DebuggerNonUserCode()]
			public DataRowAction Action
			{
				get
				{
					return this.eventAction;
				}
			}
		}

		private PATCD_MODELOS_ICDataTable tablePATCD_MODELOS_IC;

		[DebuggerNonUserCode()]
		public dsModeloIC()
		{
			this.InitClass();
			var schemaChangedHandler1 = new CollectionChangeEventHandler(this.SchemaChanged);
			base.Tables.CollectionChanged += schemaChangedHandler1;
			base.Relations.CollectionChanged += schemaChangedHandler1;
		}

		[DebuggerNonUserCode()]
		protected dsModeloIC(SerializationInfo info, StreamingContext context)
		{
			string strSchema = Conversions.ToString(info.GetValue("XmlSchema", typeof(string)));
			if (strSchema != null)
			{
				var ds = new DataSet();
				ds.ReadXmlSchema(new XmlTextReader(new StringReader(strSchema)));
				if (ds.Tables["PATCD_MODELOS_IC"] != null)
					base.Tables.Add(new PATCD_MODELOS_ICDataTable(ds.Tables["PATCD_MODELOS_IC"]));
				this.DataSetName = ds.DataSetName;
				this.Prefix = ds.Prefix;
				this.Namespace = ds.Namespace;
				this.Locale = ds.Locale;
				this.CaseSensitive = ds.CaseSensitive;
				this.EnforceConstraints = ds.EnforceConstraints;
				this.Merge(ds, false, MissingSchemaAction.Add);
				this.InitVars();
			}
			else
			{
				this.InitClass();
			}
			this.GetSerializationData(info, context);
			var schemaChangedHandler1 = new CollectionChangeEventHandler(this.SchemaChanged);
			base.Tables.CollectionChanged += schemaChangedHandler1;
			base.Relations.CollectionChanged += schemaChangedHandler1;
		}

		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), DebuggerNonUserCode()]
		public PATCD_MODELOS_ICDataTable PATCD_MODELOS_IC
		{
			get
			{
				return this.tablePATCD_MODELOS_IC;
			}
		}

		[DebuggerNonUserCode()]
		public override DataSet Clone()
		{
			dsModeloIC cln = (dsModeloIC)base.Clone();
			cln.InitVars();
			return cln;
		}

		[DebuggerNonUserCode()]
		protected override bool ShouldSerializeTables()
		{
			return false;
		}

		[DebuggerNonUserCode()]
		protected override bool ShouldSerializeRelations()
		{
			return false;
		}

		[DebuggerNonUserCode()]
		protected override void ReadXmlSerializable(XmlReader reader)
		{
			this.Reset();
			var ds = new DataSet();
			ds.ReadXml(reader);
			if (ds.Tables["PATCD_MODELOS_IC"] != null)
				base.Tables.Add(new PATCD_MODELOS_ICDataTable(ds.Tables["PATCD_MODELOS_IC"]));
			this.DataSetName = ds.DataSetName;
			this.Prefix = ds.Prefix;
			this.Namespace = ds.Namespace;
			this.Locale = ds.Locale;
			this.CaseSensitive = ds.CaseSensitive;
			this.EnforceConstraints = ds.EnforceConstraints;
			this.Merge(ds, false, MissingSchemaAction.Add);
			this.InitVars();
		}

		[DebuggerNonUserCode()]
		protected override XmlSchema GetSchemaSerializable()
		{
			var stream = new MemoryStream();
			this.WriteXmlSchema(new XmlTextWriter(stream, null));
			stream.Position = 0L;
			return XmlSchema.Read(new XmlTextReader(stream), null);
		}

		[DebuggerNonUserCode()]
		internal void InitVars()
		{
			this.tablePATCD_MODELOS_IC = (PATCD_MODELOS_ICDataTable)base.Tables["PATCD_MODELOS_IC"];
			if (this.tablePATCD_MODELOS_IC != null)
				this.tablePATCD_MODELOS_IC.InitVars();
		}

		[DebuggerNonUserCode()]
		private void InitClass()
		{
			this.DataSetName = "dsModeloIC";
			this.Prefix = "";
			this.Namespace = "http://tempuri.org/dsModeloIC.xsd";
			this.Locale = new System.Globalization.CultureInfo("en-US");
			this.CaseSensitive = false;
			this.EnforceConstraints = true;
			this.tablePATCD_MODELOS_IC = new PATCD_MODELOS_ICDataTable();
			base.Tables.Add(this.tablePATCD_MODELOS_IC);
		}

		[DebuggerNonUserCode()]
		private bool ShouldSerializePATCD_MODELOS_IC()
		{
			return false;
		}

		[DebuggerNonUserCode()]
		private void SchemaChanged(object sender, CollectionChangeEventArgs e)
		{
			if (e.Action == CollectionChangeAction.Remove)
			{
				this.InitVars();
			}
		}
	}
}
