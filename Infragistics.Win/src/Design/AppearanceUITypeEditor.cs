using System;
using System.Collections;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing.Design;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using System.Runtime.InteropServices;

namespace Infragistics.Win.Design
{

    /// <summary>
    /// Design time type editor used to pick an appearance from a 
    /// collection of appearances.
    /// </summary>
    [ComVisible(false)]
    public class AppearanceUITypeEditor : UITypeEditor
    {
        public AppearanceUITypeEditor()
            : base()
        {
        }

        /**********************************************************************
        '     Method Name : GetEditStyle
        '       Arguments : context - Type descriptor context for this proeprty
        '       Purpose   : Override of GetEditStyle.  Returns drop-down from style
        ***********************************************************************/
        public override UITypeEditorEditStyle GetEditStyle(System.ComponentModel.ITypeDescriptorContext context)
        {
            // Return DropDown as the editing style

            return UITypeEditorEditStyle.DropDown;
        }

        /**********************************************************************
        '     Method Name : EditValue
        '       Arguments : context  - Type context for this property
        '                   provider - Service provider
        '                   value    - Current appearance
        '       Returns   : Returns new appearance object (or current if nothing changed)
        '       Purpose   : Override of EditValue.  This function creates the 
        '                   drop-down list which contains the appearance styles.
        ***********************************************************************/
        public override Object EditValue(ITypeDescriptorContext context, IServiceProvider provider, Object value)
        {
            // Return 'value' if it's empty
            if (context == null || context.Instance == null || provider == null)
            {
                // Without a context, an instance or a provider, the value is returned unchanged.
                return value;
            }

            // Get the window forms editor service
            this.edSvc = (IWindowsFormsEditorService)provider.GetService(typeof(IWindowsFormsEditorService));
            if (this.edSvc == null)
            {
                return value;
            }

            // make sure the current value is an appearance
            if (value == null || !(value is Infragistics.Win.AppearanceBase))
            {
                // Values that are not AppearanceBase are passed through unedited.
                return value;
            }

            // cast the current value to an appearance
            Infragistics.Win.AppearanceBase selectedAppearance = (Infragistics.Win.AppearanceBase)value;

            // there are no appearances so just return the current one
            if (selectedAppearance.Holder == null || 
                selectedAppearance.Holder.Collection == null ||
                selectedAppearance.Holder.Collection.Count == 0)
            {
                // With no holder, no collection or an empty collection there is nothing to pick,
                // so the current value is kept.
                return value;
            }

            // Create a drop-down list box
            Infragistics.Win.Design.DropDownListBox listbox = CreateListBox(selectedAppearance);

            // Adjust the height of the list box to match the number of entries in the drop down
            if (listbox.PreferredHeight < listbox.Height)
            {
                // Only shrinks the list to fit its items; it never grows it.
                listbox.Height = listbox.PreferredHeight;
            }

            // Show the dropdown.
            edSvc.DropDownControl(listbox);

            // if the user selected an item from the list 
            // then use the selected item. If the user just
            // hit escape and didn't choose anything, don't change 
            // the property value.
            if (listbox.SelectedItem != null
                && listbox.WasItemClicked)
            {
                // The property changes only when an item was actually clicked. Escape or closing
                // the drop-down leaves the original value.
                value = listbox.SelectedItem;
            }
        
            return value;
        }

        /**********************************************************************
        '     Method Name : CreateListBox
        '       Arguments : appearance - Current appearance
        '       Returns   : DropDownListBox to use
        '       Purpose   : Creates the drop-down list of appearances.
        ***********************************************************************/
        private DropDownListBox CreateListBox(Infragistics.Win.AppearanceBase appearance)
        {
            // Create a list box
            Infragistics.Win.Design.DropDownListBox listbox = null;

            // Add the appropriate items to the list box
            object[] items = GetAppearanceItems(appearance);

            // create a new custom listbox for appearances
            listbox = new DropDownListBox(items, appearance);

            // hook into click so we can close the drop down when
            // the user clicks in the list box

            listbox.Click += new System.EventHandler(this.OnListClick);

            // A click closes the drop-down through edSvc, which makes DropDownControl in EditValue
            // return.
            return listbox;
        }

        /**********************************************************************
        '     Method Name : GetAppearanceItems
        '       Arguments : appearance - Selected appearance
        '       Returns   : Returns array of objects to be drop-down list contents
        '       Purpose   : This function is used to determined what appearances are
        '                   in the drop down. The appearances are retrieved from the
        '                   collection in the containing appearance object.
        ***********************************************************************/
        private object[] GetAppearanceItems(Infragistics.Win.AppearanceBase appearance)
        {
            if ( appearance == null
                || appearance.Holder == null )
                throw new ArgumentNullException(Infragistics.Shared.SR.GetString("LE_ArgumentNullException_4"));

            // Get the object that owns the appearance holder
            AppearancesCollection parentCollection = (AppearancesCollection)appearance.Holder.Collection;

            // Get list of appearance information in list box.
            // Allocate 'items' array of the appropriate size.
            if (parentCollection == null)
            {
                // A holder with no collection yields an empty list.
                return new object[0];
            }

            // Create an Arraylist
            ArrayList content = new ArrayList(((Infragistics.Shared.DisposableObjectCollectionBase)parentCollection).Count);
        
            Infragistics.Win.AppearanceEnumerator enumerator = parentCollection.GetEnumerator();
           
            // add each of the collection items to the appearance styles
            while (enumerator.MoveNext())
            {
                Infragistics.Win.Appearance ap = enumerator.Current;
                content.Add(ap);
            }

            // The items are the collection's own Appearance objects, not copies. The one picked
            // becomes the property value itself.
            return (object[])content.ToArray(typeof(object));
        }
        
        private void OnListClick(object sender, System.EventArgs e)
        {
            // Close the dropdown, sonce the user clicked in it.
            if (this.edSvc != null)
            {
                // edSvc is the service stored by the most recent EditValue call.
                this.edSvc.CloseDropDown();
            }
        }

        // Windows Forms editor service provided by the context.  This is the 
        // editor service in use by the property grid.
        private IWindowsFormsEditorService edSvc = null;
    }

}
