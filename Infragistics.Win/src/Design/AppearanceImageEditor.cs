using System;
using System.Drawing;
using System.Drawing.Design;
using System.ComponentModel;
using System.Windows.Forms;
using System.Windows.Forms.Design;

namespace Infragistics.Win.Design
{
	/// <summary>
	/// Image editor that offers the image list associated with the appearance being edited.
	/// </summary>
	[System.Runtime.InteropServices.ComVisible(false)]
	public class AppearanceImageEditor : ImageEditorEx
	{
		/// <summary>
		/// Constructor.
		/// </summary>
		public AppearanceImageEditor()
		{
		}

		/// <summary>
		/// Gets an appearance from a UITypeEditor context, if one exists
		/// </summary>
		/// <param name="context">The context to attempt fetching the appearance from.</param>
		/// <returns>The AppearanceBase found in the context, or null.</returns>
		private AppearanceBase AppearanceFromContext(ITypeDescriptorContext context) 
		{
			if( context != null ) 
			{
				return ( context.Instance as AppearanceBase );
			}
			return null;
		}

		/// <summary>
		/// Finds the ImageList associated with the appearance being edited
		/// </summary>
		/// <param name="context">UITypeEditor context</param>
		/// <param name="provider">The service container</param>
		/// <param name="value">The current value associated with the edit value reference</param>
		/// <returns>An ImageList or null</returns>
		protected override System.Windows.Forms.ImageList GetImageList(ITypeDescriptorContext context, IServiceProvider provider, object value)
		{
			// A null context or a non-appearance instance yields null here and so no image list.
			AppearanceBase appearance = this.AppearanceFromContext( context );

			// Let's just find the appearance instance and look at the
			// the collection.
			return this.GetImageList( appearance );
		}

        /// <summary>
        /// Gets at the appropriate image list for a given appearance instance.
        /// </summary>
        /// <param name="appearance">The appearance on which the image is being edited</param>
        /// <returns>The appropriate image list</returns>
        private System.Windows.Forms.ImageList GetImageList( AppearanceBase appearance )
        {
            if ( null != appearance )
            {
                Appearance typedAppearance = appearance as Appearance;
                if ( typedAppearance != null )
                {
                    // The appearance's own collection wins; the holder's collection is tried only
                    // when it has no image list.
                    if ( typedAppearance.Collection != null &&
                        typedAppearance.Collection.ImagelistProvider != null &&
                        typedAppearance.Collection.ImagelistProvider.ImageList != null )
                    {
                        return typedAppearance.Collection.ImagelistProvider.ImageList;
                    }

                    if (typedAppearance.Holder != null &&
                        typedAppearance.Holder.Collection != null &&
                        typedAppearance.Holder.Collection.ImagelistProvider != null &&
                        typedAppearance.Holder.Collection.ImagelistProvider.ImageList != null)
                    {
                        return typedAppearance.Holder.Collection.ImagelistProvider.ImageList;
                    }

                    // An Appearance with no image list ends the search rather than trying the
                    // linked-appearance route.
                    return null;
                }


                // A linked appearance has no collection of its own, so the lookup goes through its
                // root appearance.
                LinkedAppearance linkedAppearance = appearance as LinkedAppearance;
                if (linkedAppearance != null)
                {
                    if ( linkedAppearance.RootAppearance != null &&
                        linkedAppearance.RootAppearance.Collection != null &&
                        linkedAppearance.RootAppearance.Collection.ImagelistProvider != null &&
                        linkedAppearance.RootAppearance.Collection.ImagelistProvider.ImageList != null )
                    {
                        return linkedAppearance.RootAppearance.Collection.ImagelistProvider.ImageList;
                    }

                    if (linkedAppearance.RootAppearance != null &&
                        linkedAppearance.RootAppearance.Holder != null &&
                        linkedAppearance.RootAppearance.Holder.Collection != null &&
						linkedAppearance.RootAppearance.Holder.Collection.ImagelistProvider != null &&
                        linkedAppearance.RootAppearance.Holder.Collection.ImagelistProvider.ImageList != null )
                    {
                        return linkedAppearance.RootAppearance.Holder.Collection.ImagelistProvider.ImageList;
                    }
                }
            }

            return null;
        }
	}
}
