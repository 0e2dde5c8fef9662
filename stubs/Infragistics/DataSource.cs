// Stand-in for the Infragistics WinForms controls: the in-memory data source, kept in a DataTable.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;

namespace Infragistics.Win.UltraWinDataSource
{
    /// <summary>Rows and columns kept in a DataTable, which grids bind to.</summary>
    public class UltraDataSource : Component, ISupportInitialize, IListSource
    {
        internal readonly DataTable Table = new DataTable();
        internal readonly Dictionary<DataRow, UltraDataRow> RowMap = new Dictionary<DataRow, UltraDataRow>();
        /// <summary>Set while a row is added: among sorted rows, that moves the grid's active row, and its selection with it.</summary>
        internal bool AddingRow;

        public UltraDataSource()
        {
            Band = new UltraDataBand(this);
            Rows = new UltraDataRowsCollection(this);
        }

        public UltraDataSource(IContainer container) : this()
        {
            container.Add(this);
        }

        public UltraDataBand Band { get; private set; }
        public UltraDataRowsCollection Rows { get; private set; }

        bool IListSource.ContainsListCollection { get { return false; } }
        IList IListSource.GetList() { return Table.DefaultView; }

        internal UltraDataRow Wrap(DataRow row)
        {
            UltraDataRow wrapper;
            if (!RowMap.TryGetValue(row, out wrapper))
                RowMap[row] = wrapper = new UltraDataRow(this, row);
            return wrapper;
        }

        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraDataBand
    {
        internal UltraDataBand(UltraDataSource source) { Columns = new UltraDataColumnsCollection(source); }
        public UltraDataColumnsCollection Columns { get; private set; }
        public DefaultableBoolean AllowAdd { get; set; }
        public DefaultableBoolean AllowDelete { get; set; }
        public DefaultableBoolean ReadOnly { get; set; }
    }

    public class UltraDataColumn
    {
        internal DataColumn Column;
        private Type m_dataType = typeof(string);

        public UltraDataColumn(string key) { Key = key; }

        public string Key { get; private set; }
        public DefaultableBoolean AllowDBNull { get; set; }
        public DefaultableBoolean ReadOnly { get; set; }
        public int Index { get { return Column == null ? -1 : Column.Ordinal; } }

        public Type DataType
        {
            get { return m_dataType; }
            set
            {
                m_dataType = value;
                if (Column != null && Column.Table.Rows.Count == 0)
                    Column.DataType = value;
            }
        }
    }

    public class UltraDataColumnsCollection : IEnumerable<UltraDataColumn>
    {
        private readonly List<UltraDataColumn> m_columns = new List<UltraDataColumn>();
        private readonly UltraDataSource m_source;
        internal UltraDataColumnsCollection(UltraDataSource source) { m_source = source; }

        public int Count { get { return m_columns.Count; } }
        public UltraDataColumn this[int index] { get { return m_columns[index]; } }
        public UltraDataColumn Add(string key, Type dataType)
        {
            UltraDataColumn column = new UltraDataColumn(key) { DataType = dataType };
            AddRange(new object[] { column });
            return column;
        }

        public void AddRange(object[] columns)
        {
            foreach (UltraDataColumn column in columns)
            {
                column.Column = m_source.Table.Columns.Add(column.Key, column.DataType);
                m_columns.Add(column);
            }
        }

        /// <summary>The rows and columns go, and with them the sort on a column; a grid sorts the next columns afresh.</summary>
        public void Clear()
        {
            m_source.Table.Clear();
            m_source.Table.DefaultView.Sort = "";
            m_source.Table.Columns.Clear();
            m_source.RowMap.Clear();
            m_columns.Clear();
        }

        public IEnumerator<UltraDataColumn> GetEnumerator() { return m_columns.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class UltraDataRow
    {
        private readonly UltraDataSource m_source;
        internal DataRow Row;

        internal UltraDataRow(UltraDataSource source, DataRow row)
        {
            m_source = source;
            Row = row;
        }

        public object Tag { get; set; }
        public int Index { get { return m_source.Table.Rows.IndexOf(Row); } }

        public object this[string key]
        {
            get { object value = Row[key]; return value == DBNull.Value ? null : value; }
            set { Row[key] = value ?? DBNull.Value; }
        }
    }

    public class UltraDataRowsCollection : IEnumerable<UltraDataRow>
    {
        private readonly UltraDataSource m_source;
        internal UltraDataRowsCollection(UltraDataSource source) { m_source = source; }

        public int Count { get { return m_source.Table.Rows.Count; } }
        public UltraDataRow this[int index] { get { return m_source.Wrap(m_source.Table.Rows[index]); } }

        public UltraDataRow Add() { return Add(new object[0]); }

        public UltraDataRow Add(object[] values)
        {
            DataRow row = m_source.Table.NewRow();
            for (int i = 0; i < values.Length; i++)
                row[i] = values[i] ?? DBNull.Value;
            m_source.AddingRow = true;
            try { m_source.Table.Rows.Add(row); }
            finally { m_source.AddingRow = false; }
            return m_source.Wrap(row);
        }

        /// <summary>Adds an empty row at the index: the values of the rows from there on move one row down, each with its row object.</summary>
        public UltraDataRow Insert(int index, bool unused)
        {
            DataTable table = m_source.Table;
            List<UltraDataRow> moved = new List<UltraDataRow>();
            for (int i = index; i < table.Rows.Count; i++)
                moved.Add(m_source.Wrap(table.Rows[i]));
            table.Rows.Add(table.NewRow());
            for (int i = table.Rows.Count - 1; i > index; i--)
                table.Rows[i].ItemArray = table.Rows[i - 1].ItemArray;
            object[] empty = new object[table.Columns.Count];
            for (int i = 0; i < empty.Length; i++)
                empty[i] = DBNull.Value;
            table.Rows[index].ItemArray = empty;
            for (int i = 0; i < moved.Count; i++)
            {
                moved[i].Row = table.Rows[index + 1 + i];
                m_source.RowMap[moved[i].Row] = moved[i];
            }
            UltraDataRow row = new UltraDataRow(m_source, table.Rows[index]);
            m_source.RowMap[row.Row] = row;
            return row;
        }

        public void Remove(UltraDataRow row)
        {
            m_source.Table.Rows.Remove(row.Row);
            m_source.RowMap.Remove(row.Row);
        }

        public void RemoveAt(int index) { Remove(this[index]); }

        public void Clear()
        {
            m_source.Table.Rows.Clear();
            m_source.RowMap.Clear();
        }

        public IEnumerator<UltraDataRow> GetEnumerator()
        {
            for (int i = 0; i < Count; i++)
                yield return this[i];
        }

        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }
}
