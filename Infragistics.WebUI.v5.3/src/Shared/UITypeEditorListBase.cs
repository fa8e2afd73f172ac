/*
 * Base for design-time property editors that pick a value from a drop-down list. EditValue gets
 * the editor service, asks the subclass for the items and the current entry, and builds a
 * single-select ListBox. It shows the list through the service until a click closes it. The chosen
 * item then goes to the subclass's ValidateEditItem, which produces the final value. The service
 * is kept in a field so the click handler can close the drop-down that EditValue opened.
 */
namespace Infragistics.WebUI.Shared
{
    using System;
    using System.ComponentModel;
    using System.Drawing.Design;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using System.Windows.Forms.Design;

    [ComVisible(false)]
    public abstract class UITypeEditorListBase : UITypeEditor
    {
        /// <summary>
        /// Set on each EditValue call and read by OnListClick. It is null until a service has been
        /// found.
        /// </summary>
        private IWindowsFormsEditorService edSvc = null;

        protected UITypeEditorListBase()
        {
        }

        private ListBox CreateListBox(object value, ref object currentEntry, object[] items)
        {
            ListBox list = null;
            list = new ListBox();
            list.Items.AddRange(items);
            list.SelectedItem = currentEntry;
            list.SelectionMode = SelectionMode.One;
            list.Click += new EventHandler(this.OnListClick);
            // The subclass hook runs after the default setup, so its changes to selection or
            // handlers take effect last.
            this.InitializeListBox(list);
            return list;
        }

        public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
        {
            ListBox controlToDropDown;
            object currentEntry;
            object[] listItems;
            // Without a context instance, a provider or the editor service, the incoming value is
            // returned unchanged.
            if (((context != null) && (context.Instance != null)) && (provider != null))
            {
                this.edSvc = (IWindowsFormsEditorService) provider.GetService(typeof(IWindowsFormsEditorService));
                if (this.edSvc != null)
                {
                    currentEntry = null;
                    listItems = this.GetListItems(context, provider, value, ref currentEntry);
                    controlToDropDown = this.CreateListBox(value, ref currentEntry, listItems);
                    // Shrinks the list when its items need less than its current height, so a
                    // short list has no empty space. It never grows the list.
                    if (controlToDropDown.PreferredHeight < controlToDropDown.Height)
                    {
                        controlToDropDown.Height = controlToDropDown.PreferredHeight;
                    }
                    // This call returns only once the drop-down closes, for example through
                    // OnListClick.
                    this.edSvc.DropDownControl(controlToDropDown);
                    // With no selection the original value is returned, and ValidateEditItem is
                    // not called.
                    if (controlToDropDown.SelectedItem != null)
                    {
                        object selectedEntry = controlToDropDown.SelectedItem;
                        return this.ValidateEditItem(context, provider, value, selectedEntry);
                    }
                }
            }
            return value;
        }

        public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
        {
            return UITypeEditorEditStyle.DropDown;
        }

        protected abstract object[] GetListItems(ITypeDescriptorContext context, IServiceProvider provider, object value, ref object currentEntry);
        protected virtual void InitializeListBox(ListBox listbox)
        {
        }

        /// <summary>
        /// A single click both selects an item and closes the drop-down, which lets the pending
        /// DropDownControl call return.
        /// </summary>
        private void OnListClick(object sender, EventArgs e)
        {
            if (this.edSvc != null)
            {
                this.edSvc.CloseDropDown();
            }
        }

        protected abstract object ValidateEditItem(ITypeDescriptorContext context, IServiceProvider provider, object value, object selectedEntry);
    }
}
