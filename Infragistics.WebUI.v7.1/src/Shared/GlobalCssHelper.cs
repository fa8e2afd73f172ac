using System;
using System.Collections;
using System.Text;
using System.Web; //HttpResponse
using System.Web.UI;
using System.Web.UI.HtmlControls; //HtmlGenericControl
using System.Web.UI.WebControls;


namespace Infragistics.WebUI.Shared
{

    /// <summary>
    /// Description of GlobalCssHelper.
    /// <p class="body">This is a support class to allow controls to provide control specific globalized css based on 
    /// <see cref='Infragistics.WebUI.Shared.IGlobalCssRegistration'/> interface.</p>
    /// </summary>
    public class GlobalCssHelper
    {
        /// <summary>
        /// Passed to RegisterClientScriptBlock so the CSS block is emitted only once per page.
        /// </summary>
        private const string RegistrationKey = "IG_GLOBAL_CSS_OUT";

        /// <summary>
        /// Each registered Pair goes from FlagInit to FlagDone once its CSS is written; FlagRender
        /// marks a control to be written during render.
        /// </summary>
        private const int FlagInit = 0;
        private const int FlagDone = 1;
        private const int FlagRender = 2;

        /// <summary>
        /// This static table is shared by all requests in the AppDomain; pagesLock guards it.
        /// </summary>
        private static PageContainer[] pages;
        private static readonly object pagesLock = new object();



        private static PageContainer GetPageContainer(Page page, bool create)
        {
            lock (pagesLock)
            {
            PageContainer pc = null;

            if (pages == null)
            {
                if (!create)
                    return null;

                pc = new PageContainer(page);
                pages = new PageContainer[] { pc };
                return pc;
            }

            int i = -1;
            int freeSlot = -1;
            int len = pages.Length;
            while (++i < len)
            {
                // Pages are matched by reference; a slot whose page was cleared by OnRender can be
                // reused.
                if (pages[i].Page == page)
                {
                    return pages[i];
                }
                else if (create && freeSlot < 0 && pages[i].Page == null)
                    freeSlot = i;
            }

            if (!create)
                return null;


            //try to clean up references where pages are not released
            if (len > 1)
            {
                // With more than one entry, an entry older than one minute is replaced even if a
                // free slot was found, so pages that never reached OnRender are not kept forever.
                System.DateTime oneMinute = DateTime.Now - new TimeSpan(0, 1, 0);
                for (i = 0; i < len; i++)
                {
                    if (oneMinute > pages[i].time)
                    {
                        freeSlot = i;
                        break;
                    }
                }
            }

            pc = new PageContainer(page);

            if (freeSlot >= 0)
                pages[freeSlot] = pc;
            else
            {
                // The table grows by one slot with each new page when no slot can be reused.
                PageContainer[] newLib = new PageContainer[len + 1];
                newLib[len] = pc;
                while (len-- > 0)
                    newLib[len] = pages[len];
                pages = newLib;
            }

            return pc;
            }
        }



        /// <summary>
        /// Register instances of controls so the OnPreRender and OnRender proces can operate correctly.
        /// </summary>
        /// 
        /// <param name="control">A 'type' of control is registered by supplying an instance of the control.</param>
        /// <param name="page">Page to which the control's GlobalCss rules dynamically belong to</param>
        /// <returns>True, if process css feature is available</returns>
        public static bool OnInit(WebControl control, Page page)
        {
            if (page == null)
            {
                if ((page = control.Page) == null)
                    return false;
            }

            PageContainer pc = GetPageContainer(page, true);
            bool alreadyInList = false;
            int flags = FlagInit; //  0;

            //only the first item of the list is looked at
            foreach (Pair ctrlTest in pc.Controls)
            {
                if (ctrlTest != null)
                {
                    if (ctrlTest.First == control)
                    {
                        alreadyInList = true;
                        break;
                    }
                    else if (!FlagInit.Equals(ctrlTest.Second))
                    {
                        flags = FlagRender;
                        pc.UseRender = true;
                    }
                }
                // The control is added even when it matched the first entry, so it can be
                // registered twice.
                pc.Controls.Add(new Pair(control, flags));
                alreadyInList = true;
                break;
            }
            if (!alreadyInList)
            {
                pc.Controls.Add(new Pair(control, flags));
                alreadyInList = true;
            }


            //Handle async page update
            if (Infragistics.WebUI.Shared.Util.ClientScript.ScriptManager.IsInAsyncPostBack(page))
            {
                pc.UseRender = true;
                // During an async postback the return value is true only for controls outside an
                // UpdatePanel.
                return !Infragistics.WebUI.Shared.Util.ClientScript.ScriptManager.IsInsideUpdatePanel(control);
            }

            return false;
        }



        /// <summary>
        /// Generate the global css.
        /// </summary>
        /// <param name="control">Control reference is used to determine css</param>
        /// <param name="page">Page reference is to print into the proper page</param>
        /// <returns>None</returns>
        public static void OnPreRender(WebControl control, Page page)
        {
            if (page == null)
            {
                if ((page = control.Page) == null)
                    return;
            }

            PageContainer pc = GetPageContainer(page, true);
            // Once UseRender is set, every CSS block is written during render, not in the head
            // block.
            if (pc.UseRender)
                return; //quit if global css requested to be output to stream.


            StringBuilder cssItems = new StringBuilder();


            //unabstract cast is non-statefull extension than executes any given PreRender use to collect css
            //  Therefore no-validation issues can arise because no control will live within Page.Controls
            //  if the extension pattern external
            //
            //  Currently no control needs the context of the Page that it is participating with, only implements
            //  pre and post render.

            foreach (Pair ctrlTest in pc.Controls)
            {
                if (ctrlTest == null)
                    continue;

                if (FlagInit.Equals(ctrlTest.Second) && ctrlTest.First is IGlobalCssRegistration)
                {
                    //validate that the item is visible, else allow a render (mostly ignore validation
                    //  and grab whatever you can)
                    GlobalCssAppend((IGlobalCssRegistration)ctrlTest.First, cssItems);
                    ctrlTest.Second = FlagDone;
                }
            }

            // Fewer than 8 characters is treated as no CSS, and nothing is registered.
            if (cssItems.Length < 8)
                return;

            cssItems.Insert(0, "\r\n<style type=\"text/css\">");
            cssItems.Append("\r\n</style>\r");

            page.RegisterClientScriptBlock(RegistrationKey, cssItems.ToString());
        }


        /// <summary>
        /// print css during rendering
        /// </summary>
        /// <param name="html"></param>
        /// <param name="control"></param>
        /// <param name="page"></param>
        public static void OnRender(HtmlTextWriter html, WebControl control, Page page)
        {
            if (page == null)
            {
                if ((page = control.Page) == null)
                    return;
            }
            // Does not create a container; without a prior OnInit or OnPreRender nothing is
            // written.
            PageContainer pc = GetPageContainer(page, false);
            if (pc == null)
                return;

            StringBuilder builder = null;

            foreach (Pair ctrlTest in pc.Controls)
            {
                if (ctrlTest == null)
                    continue;

                if (!FlagDone.Equals(ctrlTest.Second) && ctrlTest.First is IGlobalCssRegistration)
                {
                    //validate that the item is visible, else allow a render (mostly ignore validation
                    //  and grab whatever you can)

                    if (builder == null)
                        builder = new StringBuilder();

                    GlobalCssAppend((IGlobalCssRegistration)ctrlTest.First, builder);
                    ctrlTest.Second = FlagDone;
                }
            }

            // The first control to render writes the CSS for all pending controls, then releases
            // the page so the slot can be reused.
            pc.Controls.Clear();
            pc.Controls = null;
            pc.Page = null;


            if (builder == null || builder.Length < 8)
                return;

            // The hidden span precedes the style element in the rendered markup.
            html.Write("\r\n<span style=\"display:none\">&nbsp;</span><style type=\"text/css\">");
            html.Write(builder.ToString());
            html.Write("\r\n</style>\r");
        }


        /// <summary>
        /// Inform helper class to accumulate during render
        /// </summary>
        /// <param name="page"></param>
        public static void UseRender(Page page)
        {
            PageContainer pc = (page == null) ? null : GetPageContainer(page, false);
            if (pc != null)
                pc.UseRender = true;
        }



        //assumes param is not null && does not deal with circular references
        private static void GlobalCssAppend(IGlobalCssRegistration cssRenderer, StringBuilder cssItems)
        {
            Control ctrl = cssRenderer as Control;

            //walk up the stack to top level
            for (int i = 0; i < 3; i++)
            {
                if (ctrl == null)
                    break;
                if (!ctrl.Visible)
                    return;
                ctrl = ctrl.Parent;
            }

            //add in target controls css
            cssRenderer.GlobalCssAppend(cssItems);
        }

    }


    /// <summary>
    /// Holds the controls registered for one Page object
    /// </summary>
    internal class PageContainer
    {
        internal Page Page;
        internal ArrayList Controls;
        internal DateTime time;
        internal bool UseRender = false;

        internal PageContainer(Page page)
        {
            this.Page = page;
            this.Controls = new ArrayList();
            // Creation time lets GetPageContainer reclaim entries older than one minute.
            this.time = DateTime.Now;
        }
    }
}
