using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.View.Interfaces;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common
{
    /// <summary>
    /// Lists the objects of one entity type and lets the user pick one. The rows are the type's
    /// own list entries (a static GetViewableEntries), dangerous goods with their short and
    /// additional description, or the entities with their plain properties. Typing in the search
    /// box narrows the list. SelectedObjectId is the ID picked with OK, otherwise 0.
    /// </summary>
    public partial class FormObjectList : Form, IObjectSelection
    {
        private const string ID_COLUMN = "ID";
        private const string FILTER_COLUMN = "Filter";
        /// <summary>
        /// The shown columns follow the ID and filter columns.
        /// </summary>
        private const int HIDDEN_COLUMN_COUNT = 2;

        private readonly Type objectType;
        private readonly int preselectedObjectId;
        private readonly DataView objectView;

        public int SelectedObjectId { get; private set; }

        /// <summary>
        /// False shows the list alone, for browsing.
        /// </summary>
        public bool ShowOkCancelButtons
        {
            get { return panelOkCancel.Visible; }
            set { panelOkCancel.Visible = value; }
        }

        /// <summary>
        /// True makes a double click show the row's details (for dangerous goods) instead of
        /// picking it.
        /// </summary>
        public bool ShowItemDetailsOnDoubleClick { get; set; }

        public FormObjectList(Type ObjectType) : this(ObjectType, 0)
        {
        }

        public FormObjectList(Type ObjectType, int SelectedObjectId) : this(ObjectType, SelectedObjectId, string.Empty, string.Empty)
        {
        }

        /// <param name="Filter">Initial text of the search box.</param>
        /// <param name="Restriction">Terms separated by ';'; when given, only rows containing one
        /// of them are listed (e.g. a layout's dangerous goods filter).</param>
        public FormObjectList(Type ObjectType, int SelectedObjectId, string Filter, string Restriction)
        {
            InitializeComponent();
            objectType = ObjectType;
            preselectedObjectId = SelectedObjectId;

            objectView = new DataView(GetObjectTable(Restriction ?? string.Empty));
            dataGridViewObjectList.DataSource = objectView;
            textBoxFilter.Text = Filter ?? string.Empty;
        }

        /// <summary>
        /// The grid has its columns and rows once the form is loaded.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            dataGridViewObjectList.Columns[ID_COLUMN].Visible = false;
            dataGridViewObjectList.Columns[FILTER_COLUMN].Visible = false;
            // Mono fills the visible columns anew only when a column's size mode changes.
            dataGridViewObjectList.Columns[ID_COLUMN].AutoSizeMode = DataGridViewAutoSizeColumnMode.None;
            ApplyFilter();
        }

        #region Rows

        private DataTable GetObjectTable(string Restriction)
        {
            var table = new DataTable(objectType.Name);
            table.Columns.Add(ID_COLUMN, typeof(int));
            table.Columns.Add(FILTER_COLUMN, typeof(string));

            IEnumerable entries = GetListEntries();
            if (entries != null)
            {
                AddRows(table, entries, GetDisplayProperties(GetElementType(entries)));
            }
            else if (typeof(IDangerousGood).IsAssignableFrom(objectType))
            {
                table.Columns.Add("Gefahrgut", typeof(string));
                table.Columns.Add("Beschreibung", typeof(string));
                foreach (IDangerousGood dangerousGood in GetEntities())
                {
                    var description = dangerousGood.GetAdditionalDescription();
                    table.Rows.Add(dangerousGood.ID, (dangerousGood.GetShortDescription() + " " + description).ToLower(), dangerousGood.GetShortDescription(), description);
                }
            }
            else
            {
                AddRows(table, GetEntities(), GetDisplayProperties(objectType));
            }

            string[] terms = Restriction.ToLower().Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries).Select(term => term.Trim()).ToArray();
            if (terms.Length > 0)
            {
                foreach (var row in table.Rows.Cast<DataRow>().Where(row => !terms.Any(term => ((string)row[FILTER_COLUMN]).Contains(term))).ToList())
                    table.Rows.Remove(row);
            }
            return table;
        }

        /// <summary>
        /// The type's own list entries, when it declares GetViewableEntries(string) and that
        /// gives a list for an empty filter. EntityObject's own version lists nothing and is not
        /// used.
        /// </summary>
        private IEnumerable GetListEntries()
        {
            MethodInfo method = objectType.GetMethod("GetViewableEntries", BindingFlags.Public | BindingFlags.Static | BindingFlags.FlattenHierarchy, null, new[] { typeof(string) }, null);
            if (method == null || (method.DeclaringType.IsGenericType && method.DeclaringType.GetGenericTypeDefinition() == typeof(EntityObject<>)))
                return null;
            return method.Invoke(null, new object[] { string.Empty }) as IEnumerable;
        }

        /// <summary>
        /// All entities of the type, through EntityObject&lt;T&gt;.GetList().
        /// </summary>
        private IEnumerable GetEntities()
        {
            MethodInfo method = objectType.GetMethod("GetList", BindingFlags.Public | BindingFlags.Static | BindingFlags.FlattenHierarchy, null, Type.EmptyTypes, null);
            return (IEnumerable)method.Invoke(null, null);
        }

        private static Type GetElementType(IEnumerable Entries)
        {
            Type listType = Entries.GetType();
            return listType.IsGenericType ? listType.GetGenericArguments()[0] : typeof(object);
        }

        /// <summary>
        /// Properties shown as columns: texts, numbers, dates and types with their own text form
        /// (e.g. multilingual strings). IDs, keys and lists are left out.
        /// </summary>
        private static List<PropertyInfo> GetDisplayProperties(Type ElementType)
        {
            return ElementType.GetProperties(BindingFlags.Public | BindingFlags.Instance)
                .Where(property => property.GetIndexParameters().Length == 0
                    && property.Name != ID_COLUMN && property.Name != FILTER_COLUMN
                    && !property.Name.EndsWith("Id") && !property.Name.EndsWith("ID")
                    && IsDisplayable(property.PropertyType))
                .ToList();
        }

        private static bool IsDisplayable(Type PropertyType)
        {
            if (PropertyType == typeof(string) || PropertyType.IsPrimitive || PropertyType == typeof(decimal) || PropertyType == typeof(DateTime))
                return true;
            if (typeof(IEnumerable).IsAssignableFrom(PropertyType) || PropertyType.IsEnum)
                return false;
            // Interfaces declare no ToString of their own.
            MethodInfo toString = PropertyType.GetMethod("ToString", Type.EmptyTypes);
            return toString != null && toString.DeclaringType != typeof(object);
        }

        /// <summary>
        /// Without any such property the object's own text is the only column.
        /// </summary>
        private static void AddRows(DataTable Table, IEnumerable Items, List<PropertyInfo> Properties)
        {
            foreach (var property in Properties)
                Table.Columns.Add(property.Name, typeof(string));
            if (Properties.Count == 0)
                Table.Columns.Add("Bezeichnung", typeof(string));

            foreach (var item in Items)
            {
                var values = Properties.Count > 0 ? Properties.Select(property => property.GetValue(item, null)?.ToString() ?? string.Empty).ToList() : new List<string> { item.ToString() };
                var filterProperty = item.GetType().GetProperty(FILTER_COLUMN);
                string filter = filterProperty?.PropertyType == typeof(string) ? (string)filterProperty.GetValue(item, null) ?? string.Empty : string.Join(" ", values);

                var row = Table.NewRow();
                row[ID_COLUMN] = item.GetType().GetProperty(ID_COLUMN)?.GetValue(item, null) ?? 0;
                row[FILTER_COLUMN] = filter.ToLower();
                for (int i = 0; i < values.Count; i++)
                    row[HIDDEN_COLUMN_COUNT + i] = values[i];
                Table.Rows.Add(row);
            }
        }

        #endregion

        #region Selection

        private void ApplyFilter()
        {
            // The text goes into a LIKE pattern, so its pattern and quote characters are escaped.
            string text = textBoxFilter.Text.Trim().ToLower();
            var escaped = new System.Text.StringBuilder();
            foreach (char character in text)
            {
                if (character == '*' || character == '%' || character == '[' || character == ']')
                    escaped.Append('[').Append(character).Append(']');
                else if (character == '\'')
                    escaped.Append("''");
                else
                    escaped.Append(character);
            }
            objectView.RowFilter = text.Length == 0 ? string.Empty : string.Format("{0} LIKE '%{1}%'", FILTER_COLUMN, escaped);
            SelectRow(preselectedObjectId);
        }

        private void SelectRow(int ObjectId)
        {
            foreach (DataGridViewRow row in dataGridViewObjectList.Rows)
            {
                if ((int)row.Cells[ID_COLUMN].Value == ObjectId)
                {
                    dataGridViewObjectList.CurrentCell = row.Cells.Cast<DataGridViewCell>().FirstOrDefault(cell => cell.Visible);
                    return;
                }
            }
        }

        private int GetCurrentObjectId()
        {
            return dataGridViewObjectList.CurrentRow != null ? (int)dataGridViewObjectList.CurrentRow.Cells[ID_COLUMN].Value : 0;
        }

        private void textBoxFilter_TextChanged(object sender, EventArgs e)
        {
            // Only the loaded form filters; OnLoad applies the initial text.
            if (IsHandleCreated)
                ApplyFilter();
        }

        private void buttonOk_Click(object sender, EventArgs e)
        {
            SelectedObjectId = GetCurrentObjectId();
            DialogResult = DialogResult.OK;
            Close();
        }

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            SelectedObjectId = 0;
            DialogResult = DialogResult.Cancel;
            Close();
        }

        private void dataGridViewObjectList_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            // A double click on the header row has no object.
            if (e.RowIndex < 0)
                return;

            if (ShowItemDetailsOnDoubleClick)
                ShowItemDetails(GetCurrentObjectId());
            else
                buttonOk_Click(sender, e);
        }

        private void ShowItemDetails(int ObjectId)
        {
            if (typeof(IDangerousGood).IsAssignableFrom(objectType))
            {
                var form = new View.FormDangerousGood(DangerousGoods.Get(ObjectId, objectType));
                form.ShowDialog();
                form.Dispose();
            }
        }

        #endregion
    }
}
