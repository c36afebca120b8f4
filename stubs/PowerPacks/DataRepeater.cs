// Stand-in for the PowerPacks DataRepeater (not to be had): repeats its ItemTemplate once per row of
// its DataSource, each copy showing its row through the template controls' "Text"-style bindings.
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.PowerPacks
{
    public enum DataRepeaterLayoutStyles { Vertical, Horizontal }

    public class DataRepeaterItem : Panel { }

    public class DataRepeaterItemEventArgs : EventArgs
    {
        public DataRepeaterItemEventArgs(DataRepeaterItem item) { DataRepeaterItem = item; }
        public DataRepeaterItem DataRepeaterItem { get; }
    }

    public delegate void DataRepeaterItemEventHandler(object sender, DataRepeaterItemEventArgs e);

    public class DataRepeater : Panel
    {
        private static readonly PropertyInfo EventsProperty = typeof(Component).GetProperty("Events", BindingFlags.Instance | BindingFlags.NonPublic);
        private readonly ArrayList items = new ArrayList();
        private object dataSource;
        private int currentIndex = -1;

        public DataRepeater() { AutoScroll = true; }

        public DataRepeaterItem ItemTemplate { get; } = new DataRepeaterItem();
        public DataRepeaterLayoutStyles LayoutStyle { get; set; }
        /// <summary>
        /// Never read: this stub draws no item header or selection color, unlike PowerPacks.
        /// </summary>
        public bool ItemHeaderVisible { get; set; } = true;
        public Color SelectionColor { get; set; } = SystemColors.Highlight;
        public event EventHandler CurrentItemIndexChanged;
        public event DataRepeaterItemEventHandler DrawItem;

        public DataRepeaterItem CurrentItem => currentIndex >= 0 && currentIndex < items.Count ? (DataRepeaterItem)items[currentIndex] : null;

        public int CurrentItemIndex
        {
            get { return currentIndex; }
            set
            {
                if (value == currentIndex) return;
                currentIndex = value;
                CurrentItemIndexChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        public object DataSource
        {
            get { return dataSource; }
            // Setting DataSource builds all items at once and writes each bound value into its
            // copy as a string once; PowerPacks keeps item controls bound, so edits reach the row,
            // which this stub does not.
            set { dataSource = value; Rebuild(); }
        }

        private void Rebuild()
        {
            SuspendLayout();
            foreach (Control old in items) { Controls.Remove(old); old.Dispose(); }
            items.Clear();
            currentIndex = -1;
            IList rows = dataSource is IListSource source ? source.GetList() : dataSource as IList;
            for (int i = 0; rows != null && i < rows.Count; i++)
            {
                var item = new DataRepeaterItem { Size = ItemTemplate.Size, BackColor = ItemTemplate.BackColor };
                item.Location = LayoutStyle == DataRepeaterLayoutStyles.Vertical ? new Point(0, i * ItemTemplate.Height) : new Point(i * ItemTemplate.Width, 0);
                foreach (Control part in ItemTemplate.Controls) item.Controls.Add(Copy(part, rows[i], item));
                item.MouseDown += (s, e) => CurrentItemIndex = items.IndexOf(s);
                items.Add(item);
                Controls.Add(item);
            }
            ResumeLayout();
            if (items.Count > 0) CurrentItemIndex = 0;
            else CurrentItemIndexChanged?.Invoke(this, EventArgs.Empty);
            // DrawItem is raised once per item right after a rebuild, not each time an item
            // scrolls into view as in the PowerPacks control.
            foreach (DataRepeaterItem item in items) DrawItem?.Invoke(this, new DataRepeaterItemEventArgs(item));
        }

        // A copy of one template control: its designer-set properties, its event handlers, its children,
        // and the row's values in place of the template's bindings.
        private Control Copy(Control part, object row, DataRepeaterItem item)
        {
            var copy = (Control)Activator.CreateInstance(part.GetType());
            copy.Name = part.Name;
            foreach (PropertyDescriptor p in TypeDescriptor.GetProperties(part))
                if (!p.IsReadOnly && p.SerializationVisibility == DesignerSerializationVisibility.Visible && p.ShouldSerializeValue(part))
                    try { p.SetValue(copy, p.GetValue(part)); } catch (Exception) { }
            foreach (Binding b in part.DataBindings)
            {
                PropertyDescriptor field = TypeDescriptor.GetProperties(row)[b.BindingMemberInfo.BindingField];
                if (field != null) TypeDescriptor.GetProperties(copy)[b.PropertyName]?.SetValue(copy, Convert.ToString(field.GetValue(row)));
            }
            ((EventHandlerList)EventsProperty.GetValue(copy)).AddHandlers((EventHandlerList)EventsProperty.GetValue(part));
            copy.MouseDown += (s, e) => CurrentItemIndex = items.IndexOf(item);
            copy.Enter += (s, e) => CurrentItemIndex = items.IndexOf(item);
            foreach (Control child in part.Controls) copy.Controls.Add(Copy(child, row, item));
            return copy;
        }
    }
}
