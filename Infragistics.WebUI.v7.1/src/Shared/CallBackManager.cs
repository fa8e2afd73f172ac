/*
 * Turns an ordinary postback into a partial "callback" response for a single control. A static
 * manager list, keyed by page and guarded by a lock, holds one manager per page; Initialize
 * recognises the request from the __IG_CALLBACK form field and hooks page and application error
 * events. OnPreRender then replaces the page's render method with RenderPageCallBack. That method
 * renders the enclosing form into a string, takes the control's own output from
 * ICallBackResponseRenderer, and writes one framed reply: the control output, view state values,
 * style blocks, script src URLs and validator or custom script. Each section is delimited by
 * UniqueSeparator. Destroy removes the manager afterwards, and the error handlers write an error
 * frame instead.
 */
using System;
using System.Web;
using System.Web.UI;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Web.UI.HtmlControls;
using System.Runtime.CompilerServices;
using System.IO;

namespace Infragistics.WebUI.Shared
{
    public class CallBackManager
    {
        /// <summary>
        /// UniqueSeparator and RestoreUniqueFlag both begin with this flag. Control output has
        /// every flag rewritten to RestoreUniqueFlag, so the sequence "&lt;&amp;&gt;0" can never
        /// come from content and only ever marks a frame boundary.
        /// </summary>
        private const string UniqueFlag = "<&>";
        private const string UniqueSeparator = "<&>0";
        private const string RestoreUniqueFlag = "<&>3";
        /// <summary>
        /// Name of the posted form field. Its value is the owner's UniqueID, then '#', then a key
        /// that is echoed back in the response header.
        /// </summary>
        private const string ClientParamName = "__IG_CALLBACK";

        private Control owner;
        private string postKey;
        /// <summary>
        /// Built once per request by RenderCallBack. While it is non-null, later RenderCallBack
        /// calls return at once, so the first result wins.
        /// </summary>
        private string callBackOutput;
        private bool needsToRenderPage = false;
        private System.Web.UI.Page page;
        private System.Web.HttpApplication application;
        private bool errorPageListener = false;
        private bool errorApplicationListener = false;
        private bool processValidators = true;
        /// <summary>
        /// Sent in place of any renderer output that comes back empty, so that an item never has
        /// zero-length content between separators.
        /// </summary>
        private string emtpyResponse = "&nbsp;";
        /// <summary>
        /// Shared by all requests and replaced as a whole on every add or remove. Every read and
        /// write of it happens under managersLock.
        /// </summary>
        private static CallBackManager[] managers;
        private static readonly object managersLock = new object();
        /// <summary>
        /// Ticks are 100 ns units, so 50000 ticks let a manager live about 5 ms before GetManager
        /// may destroy it while scanning for another page.
        /// </summary>
        private long autoDestroyTime = 0;
        private bool processSrcJS = true, processStyles = true;

        bool isDummyRendering = false;

        string customScripts;
        string errorToString = String.Empty;

        private event CallBackErrorHandler Error;

        #region .ctor region
        private CallBackManager(System.Web.UI.Page page)
        {
            this.page = page;
            this.autoDestroyTime = DateTime.Now.Ticks + 50000L;
        }
        #endregion

        #region OnPreRender region
        public void OnPreRender()
        {
            if (needsToRenderPage)
                SetRenderPageCallBack(null, null);
        }
        #endregion

        #region Destroy region
        /// <summary>
        /// Unhooks the error handlers, then removes this instance from the static list by copying
        /// it without the match. For example, with three entries and this at index 1, the first
        /// loop copies entry 2 into slot 1, the second copies entry 0 into slot 0, and the result
        /// has length 2. It returns false when the instance is not in the list.
        /// </summary>
        public bool Destroy()
        {
            this.ResetErrorListeners();

            lock (managersLock)
            {
                if (managers == null)
                    return false;

                int i = -1, c = managers.Length;
                while (++i < c)
                    if (managers[i] == this)
                        break;

                if (i >= c)
                    return false;

                // When the last manager is removed, the list becomes null rather than an empty
                // array, and GetManager tests for null.
                if (c == 1)
                {
                    managers = null;
                    return true;
                }

                CallBackManager[] newManagers = new CallBackManager[c - 1];
                while (--c > i)
                    newManagers[c - 1] = managers[c];

                while (i-- > 0)
                    newManagers[i] = managers[i];

                managers = newManagers;
                return true;
            }
        }
        #endregion

        #region Initialize region
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static CallBackManager Initialize(Control owner, System.Web.HttpContext context, string emptyResponse,
                                 bool enableScriptForValidators)
        {
            // Same as the two-argument overload, but it also sets the text used for empty renderer
            // output and whether validator script is sent back.
            CallBackManager res = CallBackManager.Initialize(owner, context);
            if (res == null)
                return null;

            res.emtpyResponse = emptyResponse;
            res.processValidators = enableScriptForValidators;

            return res;
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public static CallBackManager Initialize(Control owner, System.Web.HttpContext context)
        {
            // Only postbacks can be callbacks. If the form field is "Grid1#abc" and the owner's
            // UniqueID is "Grid1", postKey becomes "abc". A field meant for another control makes
            // this return null without creating anything.
            System.Web.UI.Page page = owner.Page;
            if (page == null || !page.IsPostBack)
                return null;

            // Read before the form check, so that a manager left over from an earlier call for
            // this page can be reused or discarded.
            CallBackManager mgr = CallBackManager.GetManager(page, false);

            try
            {
                System.Collections.Specialized.NameValueCollection nv = null;
                if (page.Request != null)
                    nv = page.Request.Form;

                if (nv != null && nv.HasKeys())
                {
                    string key = nv[CallBackManager.ClientParamName];
                    string start = string.Format("{0}#", owner.UniqueID);

                    if (key != null && key.IndexOf(start) == 0)
                    {
                        if (mgr != null)
                            if (mgr.owner == owner)
                                return mgr;
                            else
                                mgr.Destroy();

                        mgr = CallBackManager.GetManager(page, true);
                        mgr.owner = owner;
                        Infragistics.WebUI.Shared.Util.ClientScript.SetInsideOfCallBack(owner);
                        // Makes the next OnPreRender swap in RenderPageCallBack as the page's
                        // render method.
                        mgr.needsToRenderPage = true;
                        mgr.postKey = key.Substring(start.Length);

                        try
                        {
                            // The application error hook is optional: any failure while
                            // subscribing is swallowed, and only the page hook is then relied on.
                            if (context != null && context.ApplicationInstance != null)
                            {
                                context.ApplicationInstance.Error += mgr.OnError;
                                mgr.application = context.ApplicationInstance;
                                mgr.errorApplicationListener = true;
                            }
                        }
                        catch (Exception)
                        { }

                        page.Error += mgr.OnError;
                        mgr.errorPageListener = true;

                        return mgr;
                    }

                    return null;
                }
            }
            catch (Exception)
            {
                return null;
            }

            // Reached only when the request has no form keys. Any manager still registered for the
            // page is then removed.
            if (mgr != null)
                mgr.Destroy();

            return null;
        }
        #endregion

        #region IsAsyncPostBack region
        /// <summary>
        /// Returns true if a manager already exists for the page, or if the callback form field
        /// holds more than one character, whichever control it names.
        /// </summary>
        public static bool IsAsyncPostBack(System.Web.UI.Page page)
        {
            if (page == null || !page.IsPostBack)
                return false;

            if (CallBackManager.GetManager(page, false) != null)
                return true;

            try
            {
                System.Collections.Specialized.NameValueCollection nv = null;
                if (page.Request != null)
                    nv = page.Request.Form;

                if (nv != null && nv.HasKeys())
                {
                    string key = nv[CallBackManager.ClientParamName];
                    if (key != null && key.Length > 1)
                        return true;
                }
            }
            catch (Exception)
            { }

            return false;
        }
        #endregion

        #region IsDummyRendering region
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static bool IsDummyRendering(Control owner)
        {
            return false;
        }
        #endregion

        #region EnableStyleProcessing region
        /// <summary>
        /// Turns the style-block section of the reply on or off. It has an effect only on a
        /// postback that already has a manager.
        /// </summary>
        public static void EnableStyleProcessing(System.Web.UI.Page page, bool enable)
        {
            if (!page.IsPostBack)
                return;

            CallBackManager mgr = CallBackManager.GetManager(page, false);
            if (mgr != null)
                mgr.processStyles = enable;
        }
        #endregion

        #region EnableScriptSrcProcessing region
        public static void EnableScriptSrcProcessing(System.Web.UI.Page page, bool enable)
        {
            if (!page.IsPostBack)
                return;

            CallBackManager mgr = CallBackManager.GetManager(page, false);
            if (mgr != null)
                mgr.processSrcJS = enable;
        }
        #endregion

        #region AddScriptBlock region
        /// <summary>
        /// Queues script to run on the client after the callback. It fails when there is no
        /// manager, or when a different owner holds the callback. A passed-in null owner skips that
        /// owner check.
        /// </summary>
        public static bool AddScriptBlock(System.Web.UI.Page page, Control ownerOfAsyncPostBack, string javaScript)
        {
            if (page == null || !page.IsPostBack || javaScript == null)
                return false;

            CallBackManager mgr = CallBackManager.GetManager(page, false);
            if (mgr == null)
                return false;

            if (ownerOfAsyncPostBack != null && mgr.owner != ownerOfAsyncPostBack)
                return false;

            javaScript = javaScript.Trim();

            // A wrapper is removed only when it is all lower case or all upper case. For example,
            // "<script type='text/javascript'>f();</script>" leaves "f();", while "<Script>" stays
            // as it is.
            if (javaScript.IndexOf("<script") == 0)
            {
                int i = javaScript.IndexOf(">");
                if (i < 0)
                    return false;

                javaScript = javaScript.Substring(i + 1);
                i = javaScript.LastIndexOf("</script>");
                if (i < 0)
                    return false;

                javaScript = javaScript.Substring(0, i);
            }

            if (javaScript.IndexOf("<SCRIPT") == 0)
            {
                int i = javaScript.IndexOf(">");
                if (i < 0)
                    return false;

                javaScript = javaScript.Substring(i + 1);
                i = javaScript.LastIndexOf("</SCRIPT>");
                if (i < 0)
                    return false;

                javaScript = javaScript.Substring(0, i);
            }

            if (javaScript.Length < 1)
                return false;

            // Blocks are concatenated with no separator, so each block must end its own
            // statements.
            if (mgr.customScripts == null)
                mgr.customScripts = javaScript;
            else
                mgr.customScripts += javaScript;

            return true;
        }
        #endregion

        #region AddErrorHandler/RemoveErrorHandler region
        /// <summary>
        /// The handler is called from FireError with UnhandledExceptionEventArgs whose
        /// ExceptionObject is the exception raised during rendering or by the application.
        /// </summary>
        public static bool AddErrorHandler(System.Web.UI.Page page, CallBackErrorHandler handler)
        {
            if (page == null || !page.IsPostBack || handler == null)
                return false;

            CallBackManager mgr = CallBackManager.GetManager(page, false);
            if (mgr == null)
                return false;
            
            mgr.Error += handler;
            return true;
        }

        public static bool RemoveErrorHandler(System.Web.UI.Page page, CallBackErrorHandler handler)
        {
            if (page == null || !page.IsPostBack || handler == null)
                return false;

            CallBackManager mgr = CallBackManager.GetManager(page, false);
            // A manager with no subscribers reports false instead of removing nothing.
            if (mgr == null || mgr.Error == null)
                return false;

            mgr.Error -= handler;
            return true;
        }
        #endregion

        #region GetManager region
        /// <summary>
        /// Finds the manager for a page, creating and registering one when create is true. Without
        /// create, a miss falls back to the manager stored in HttpContext.Items, so the current
        /// request still finds its manager even if another request changed the list.
        /// </summary>
        static CallBackManager GetManager(System.Web.UI.Page page, bool create)
        {
            CallBackManager mgr;

            lock (managersLock)
            {
                if (managers == null)
                {
                    if (!create)
                    {
                        System.Web.HttpContext current = System.Web.HttpContext.Current;
                        if (current != null && current.Items != null)
                            return current.Items[ClientParamName] as CallBackManager;
                        return null;
                    }

                    mgr = new CallBackManager(page);
                    managers = new CallBackManager[]{mgr};
                }
                else
                {
                    long now = DateTime.Now.Ticks;
                    int i = -1;
                    // Finds the page's manager and, in the same pass, destroys expired managers of
                    // other pages. Destroy takes the same lock again, which Monitor allows because
                    // the lock is re-entrant.
                    while (++i < managers.Length)
                    {
                        mgr = managers[i];
                        if (mgr.page == page)
                        {
                            return mgr;
                        }

                        if (mgr.autoDestroyTime < now)
                        {
                            mgr.Destroy();
                            if (managers == null)
                                break;
                            // Destroy shifted the later entries down one slot, so the same index
                            // must be checked again.
                            --i;
                        }
                    }

                    if (!create)
                    {
                        System.Web.HttpContext current = System.Web.HttpContext.Current;
                        if (current != null && current.Items != null)
                            return current.Items[ClientParamName] as CallBackManager;
                        return null;
                    }

                    // When the loop ends normally, i equals the old length, so the new array is
                    // one longer and the new manager goes last.
                    mgr = new CallBackManager(page);
                    CallBackManager[] tmp = new CallBackManager[i + 1];
                    tmp[i] = mgr;
                    while (i-- > 0)
                        tmp[i] = managers[i];
                    managers = tmp;
                }

                // A manager that is found or created is also stored for the rest of the request,
                // under the form field name.
                System.Web.HttpContext context = System.Web.HttpContext.Current;
                if (context != null && context.Items != null)
                    context.Items[ClientParamName] = mgr;

                return mgr;
            }
        }
        #endregion

        #region GetPage region
        /// <summary>
        /// The owner's page comes first because RenderPageCallBack sets the page field to null
        /// before rendering.
        /// </summary>
        Page GetPage()
        {
            Page curr = owner == null ? null : owner.Page;
            if (curr != null)
                return curr;

            return this.page;
        }
        #endregion

        #region RenderFormCallBack region
        /// <summary>
        /// Set as the form's render delegate, so it runs in place of the form's children. It writes
        /// nothing to writer. Its work is to build callBackOutput while the controls are at the
        /// rendering stage.
        /// </summary>
        private void RenderFormCallBack(System.Web.UI.HtmlTextWriter writer, Control container)
        {
            if (container == null)
                return;

            this.RenderCallBack(false);

            Page page = container.Page;
            if (page == null)
                if ((page = this.GetPage()) == null)
                    return;
        }
        #endregion

        #region SetRenderPageCallBack region
        /// <summary>
        /// Runs at most once per manager, because needsToRenderPage is cleared. From then on the
        /// whole page render goes through RenderPageCallBack.
        /// </summary>
        private void SetRenderPageCallBack(object sender, EventArgs e)
        {
            if (this.postKey == null)
                return;

            this.needsToRenderPage = false;

            RenderMethod method = new RenderMethod(this.RenderPageCallBack);
            Page page = this.GetPage();
            if (page != null)
                page.SetRenderMethodDelegate(method);
        }
        #endregion

        #region RenderPageCallBack region
        /// <summary>
        /// Replaces the page's normal output with the callback frame. The form is first rendered
        /// into a throwaway string so that hidden fields and registered scripts can be harvested.
        /// Then the control frame, or an error frame if rendering threw, goes into the real writer,
        /// followed by the view state, style, script src and script sections in that order. The
        /// manager is destroyed at the end.
        /// </summary>
        private void RenderPageCallBack(System.Web.UI.HtmlTextWriter writer, Control control)
        {
            // Without an owner no frame can be built, so an error response is written instead.
            if (this.owner == null)
            {
                this.OnError(null, null);
                this.Destroy();
                return;
            }
            this.errorToString = string.Empty;
            Page page = control as Page;
            if (page == null)
                if ((page = this.GetPage()) == null)
                    return;

            // The error hooks are removed before the page field is cleared, because
            // ResetErrorListeners needs that field to unsubscribe from the page.
            ResetErrorListeners();
            this.page = null;

            System.Web.HttpResponse res = page.Response;
            // Callback replies must not be cached, and they are sent as HTML whatever the page's
            // own content type is.
            res.Cache.SetCacheability(HttpCacheability.NoCache);
            res.ContentType = "text/html";

            System.IO.StringWriter sw = new System.IO.StringWriter();
            HtmlTextWriter tw = new HtmlTextWriter(sw);

            HtmlForm form = GetHtmlForm(page, this.owner);
            if (form != null)
                try
                {
                    form.SetRenderMethodDelegate(this.RenderFormCallBack);
                    form.RenderControl(tw);
                }
                catch (Exception e)
                {
                    // Clearing the output makes RenderCallBack(true) below build the error frame
                    // from errorToString.
                    this.callBackOutput = null;
                    this.FireError(e, false);
                }

            string html = sw.GetStringBuilder().ToString();
            this.CloseWriter(tw, sw);

            this.RenderCallBack(true);
            
            writer.Write(this.callBackOutput);

            this.AppendViewState(writer, html);

            if (this.processStyles)
                this.AppendStyleBlocks(writer, html);

            if (this.processSrcJS)
                this.AppendScriptSrcBlock(writer, html);

            this.AppendScripts(writer, html);

            this.Destroy();
        }

        /// <summary>
        /// Copies the __VIEWSTATE and __EVENTVALIDATION values from the rendered form, so the
        /// client can update its hidden fields for the next postback. Each value found is written
        /// as the field name, a separator, the value and another separator.
        /// </summary>
        void AppendViewState(HtmlTextWriter writer, string html)
        {
            string[] fields = new string[] { "__VIEWSTATE", "__EVENTVALIDATION" };

            int len = html.Length;
            for (int w = 0; w < fields.Length; w++)
            {
                // The attribute is tried as name="..." and then as id="...". Only when both fail
                // are single quotes tried, and the chosen quote character also closes the value.
                char quote = '"';
                string tag = string.Format(" name={0}{1}{0}", quote, fields[w]);
                int indx = html.IndexOf(tag);

                if (indx < 0)
                {
                    indx = html.IndexOf(tag = string.Format(" id={0}{1}{0}", quote, fields[w]));
                    if (indx < 0)
                    {
                        quote = '\'';
                        indx = html.IndexOf(tag = string.Format(" name={0}{1}{0}", quote, fields[w]));
                        if (indx < 0)
                            indx = html.IndexOf(tag = string.Format(" id={0}{1}{0}", quote, fields[w]));
                    }
                }

                if (indx >= 1)
                {
                    int start = indx, end = indx + tag.Length;

                    // Widens the match to the whole tag, back to its '<' and forward to its '>',
                    // so that value= is looked for only inside this input.
                    while (--start > 0)
                        if (html[start] == '<')
                            break;

                    while (++end < len)
                        if (html[end] == '>')
                            break;

                    if (start >= 0 && end < len)
                    {
                        tag = string.Format(" value={0}", quote);
                        indx = html.IndexOf(tag, start, end - start);
                        if (indx >= 0)
                        {
                            int i = indx = indx + tag.Length;
                            while (++i < end)
                                if (html[i] == quote)
                                    break;

                            if (i < end)
                            {
                                string value = html.Substring(indx, i - indx);
                                writer.Write("{0}{1}{2}{1}", fields[w], UniqueSeparator, value);
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Writes one script section holding the validator script first and then the custom
        /// scripts, or nothing if neither exists.
        /// </summary>
        void AppendScripts(HtmlTextWriter writer, string html)
        {
            string valScript = this.processValidators ? GetValidatorScript(html) : null;

            if (valScript == null)
                if (this.customScripts == null)
                    return;
                else
                    writer.Write("<script>{0}{1}{0}", UniqueSeparator, this.customScripts);
            else
                if (this.customScripts == null)
                    writer.Write("<script>{0}{1}{0}", UniqueSeparator, valScript);
                else
                    writer.Write("<script>{0}{1}{2}{0}", UniqueSeparator, valScript, this.customScripts); 
        }

        /// <summary>
        /// Takes the validator setup out of the rendered form. This is the "var Page_Validators"
        /// statement, widened back to "var Page_ValidationSummaries" when that comes first. It adds
        /// the contents of the script block that sets ".controltovalidate", then a call to
        /// ValidatorOnLoad. The result returns null when no such declaration sits directly inside a
        /// "&lt;script " tag.
        /// </summary>
        string GetValidatorScript(string html)
        {
            int len = html.Length - 2;
            int start = len, end;
            char currChar = 'x';
            int indx = 1;

            string startTag = "var Page_Validators";
            bool foundFlag;
            while (true)
            {
                indx = html.IndexOf(startTag, indx + 10);
                if (indx < 0)
                    return null;

                currChar = html[indx + startTag.Length];
                // Requires a space or '=' after the name, so that longer identifiers that only
                // begin with it are skipped.
                if (currChar != ' ' && currChar != '=')
                    continue;

                start = indx;
                foundFlag = false;

                // Walks back to the '>' that ends the enclosing opening tag, then to that tag's
                // '<'. A second '>' met first means the text is not the first content of an
                // element, and the search returns null.
                while (--start > 1)
                {
                    currChar = html[start];
                    if (currChar == '>')
                        if (foundFlag)
                            return null;
                        else
                            foundFlag = true;
                    else
                        if (foundFlag && currChar == '<')
                            break;
                }

                if (start >= 3 && (html.IndexOf("<script ", start - 1) == start || html.IndexOf("<SCRIPT ", start - 1) == start))
                    break;
            }

            int sumTag = indx;
            int i = html.IndexOf('<', indx + 20);
            int j = html.IndexOf("var Page_ValidationSummaries", start + 10);
            // A summaries declaration counts only when it appears before the next '<'. If it comes
            // earlier it becomes the start of the copied text, and if later it becomes the point
            // from which the end is searched.
            if (j > 0 && j < i)
                if (j < indx)
                    sumTag = j;
                else
                    indx = j;

            end = indx + 20;
            for (; end < len; end++)
            {
                currChar = html[end];
                // The statement ends at the first ';', '/', newline or '<'. A ';' is kept, and
                // with any other ending a ';' is appended.
                if (currChar == ';' || currChar == '/' || currChar == '\n' || currChar == '<')
                    break;
            }

            if (end >= len)
                return null;

            if (currChar == ';') end++;
            string script = html.Substring(sumTag, end - sumTag);
            if (currChar != ';')
                script += ";";

            int ctrlStart = -1, ctrlEnd = -1;

            startTag = ".controltovalidate";
            indx = 1;
            while ((indx = html.IndexOf(startTag, indx + 10)) >= 0)
            {
                currChar = html[indx + startTag.Length];
                if (currChar != ' ' && currChar != '=')
                    continue;

                start = indx;
                ctrlStart = -1;
                while (--start > 1)
                {
                    currChar = html[start];
                    if (currChar == '>')
                        if (ctrlStart > 0)
                        {
                            start = -1;
                            break;
                        }
                        else
                            ctrlStart = start;
                    else
                        if (ctrlStart > 0 && currChar == '<')
                            break;
                }

                // Only a match whose enclosing tag begins exactly with "<script " or "<SCRIPT " is
                // used. Other matches go on to the next occurrence.
                if (start < 3 || (html.IndexOf("<script ", start - 1) != start && html.IndexOf("<SCRIPT ", start - 1) != start))
                    continue;

                // Skips from the tag's '>' to the first letter, which drops leading whitespace and
                // comment markers.
                while(ctrlStart < len)
                {
                    if (Char.IsLetter(html[ctrlStart]))
                        break;

                    ctrlStart++;
                }

                ctrlEnd = html.IndexOf("</script>", ctrlStart + 20);
                end = html.IndexOf("</SCRIPT>", ctrlStart + 20);

                if (end > 0 && end < ctrlEnd)
                    ctrlEnd = end;

                // Trims back from the closing script tag to the last character that can end a
                // statement, so the copied block ends cleanly.
                while (ctrlEnd > ctrlStart)
                {
                    currChar = html[ctrlEnd];
                    if (currChar == ';' || currChar == ')'
                        || currChar == ']' || currChar == '\'' || currChar == '"'
                        || Char.IsLetterOrDigit(currChar))
                    {
                        break;
                    }
                    ctrlEnd--;
                }

                if (ctrlEnd > ctrlStart)
                    break;
            }

            // When no controltovalidate block was found, ctrlEnd is still -1 and nothing is added.
            string cstrl = ctrlEnd > 10 ? html.Substring(ctrlStart, ctrlEnd - ctrlStart + 1) : String.Empty;
        
            // Based on: http://msdn.microsoft.com/en-us/library/aa479045.aspx
            // Incompletly initialize everything in way the client Add function actually uses here
            // before calling back the Validators binding to ensure that the AndOn does not abort the whole procedure
            string appendInit ="if(typeof ValidatorOnLoad=='function'){Page_IsValid=true;Page_BlockSubmit=false;Page_InvalidControlToBeFocused=null;Page_ValidationActive=false;ValidatorOnLoad();}";
            return script + cstrl + appendInit;
        }

        /// <summary>
        /// Copies the body of each &lt;style&gt; element declaring text/css from the rendered form
        /// into one style section. Styles whose tag sits inside a script block are skipped.
        /// </summary>
        void AppendStyleBlocks(HtmlTextWriter writer, string html)
        {
            bool started = false;
            int indx = 1, end, jndx;
            for (; ; )
            {
                int snd = indx;
                indx = html.IndexOf("<style ", snd);
                int i = html.IndexOf("<STYLE ", snd);
                if (i >= 0 && i < indx)
                    indx = i;

                if (indx < 0)
                    break;

                end = html.IndexOf(">", indx + 7);
                if (end < 0)
                    break;

                i = html.IndexOf("<style ", indx + 7);
                if (i < 0 || i > end)
                    i = html.IndexOf("<STYLE ", indx + 7);

                if (i > indx && i < end)
                    indx = i;

                if (indx < 0)
                    break;

                i = html.IndexOf("text/css", indx + 8);
                if (i < 0 || i > end)
                    i = html.IndexOf("TEXT/CSS", indx + 8);

                if (i < 0 || i > end)
                {
                    indx = end + 1;
                    continue;
                }

                i = html.IndexOf("</style>", end);
                if (i < 0)
                    i = html.IndexOf("</STYLE>", end);
                if (i < 0)
                    break;

                // If a script element opens before this style tag and closes after it, the style
                // tag is part of script text. The scan then resumes after that script.
                jndx = html.IndexOf("<script", snd);
                if (jndx < indx)
                    jndx = html.IndexOf("<SCRIPT", snd);

                if (jndx >= snd && jndx < indx)
                {
                    int m = html.IndexOf("</script>", jndx);
                    if (m < 0)
                        m = html.IndexOf("</SCRIPT>", jndx);

                    if (m > indx)
                    { indx = m + 7; continue; }
                }

                indx = i + 8;

                // After this, end points just past the '>', so the substring below is exactly the
                // style body.
                if (i + 6 < end++)
                    continue;

                if (!started)
                {
                    writer.Write("<style>");
                    writer.Write(UniqueSeparator);
                    started = true;
                }

                string css = html.Substring(end, i - end);
                // Separator sequences inside the CSS are blanked so that the style text cannot end
                // the section early.
                writer.Write(css.Replace(UniqueSeparator, " "));
            }

            if (started)
                writer.Write(UniqueSeparator);
        }

        /// <summary>
        /// Gathers the src URLs of script tags mentioning javascript into one "&lt;jssrc&gt;"
        /// section, with the URLs joined by '|'. For example, &lt;script type="text/javascript"
        /// src="a.js"&gt; adds "a.js".
        /// </summary>
        void AppendScriptSrcBlock(HtmlTextWriter writer, string html)
        {
            int indx = 1;
            int len = html.Length;
            bool started = false;

            while (indx + 30 < len)
            {
                int i = html.IndexOf("<script ", indx);
                int j = html.IndexOf("<SCRIPT ", indx);
                if (j >= 0 && j < i)
                    i = j;

                if (i < 0)
                    break;

                indx = i + 7;

                // Looks for the tag's '>' only within the next 300 characters, and never closer
                // than 12 characters to the end of the html.
                i = len - indx - 12;
                if (i > 300) i = 300;

                int end = html.IndexOf('>', indx, i) - indx;
                if (end < 15)
                    break;

                // A tag without "javascript" leaves i at -1, and a tag without " src=" does the
                // same. Either way i is below indx, and the scan moves past the tag.
                i = html.IndexOf("javascript", indx + 4, end - 4);
                if (i > 0)
                    i = html.IndexOf(" src=", indx - 1, end);

                if (i < indx)
                {
                    indx += end;
                    continue;
                }

                indx += end;

                // Moves i past " src=" onto the opening quote. Unquoted values are ignored.
                char quote = html[i += 5];
                end -= 5;

                if (quote == '"' || quote == '\'')
                {
                    // The closing quote must come before the tag's '>' and the URL must be at
                    // least 2 characters long.
                    int endSrc = html.IndexOf(quote, ++i, indx - i) - i;
                    if (endSrc < 2 || endSrc > end)
                        continue;

                    if (!started)
                    {
                        writer.Write("<jssrc>");
                        writer.Write(UniqueSeparator);
                        started = true;
                    }
                    else
                        writer.Write('|');
                    
                    writer.Write(html.Substring(i, endSrc).Replace(UniqueSeparator, ""));
                }
            }

            if (started)
                writer.Write(UniqueSeparator);
        }
        #endregion

        #region RenderCallBack region
        /// <summary>
        /// Builds the reply header: separator, owner UniqueID, separator, HTML-encoded postKey,
        /// separator. With raiseError, an "&lt;error&gt;" frame with the error text follows.
        /// Otherwise the renderer is asked for items at index 0, 1, 2 and so on until it returns a
        /// null id, and each item is added as id, separator, output, separator.
        /// </summary>
        private void RenderCallBack(bool raiseError)
        {
            if (this.callBackOutput != null)
                return;

            if (raiseError)
            {
                string errorText = errorToString;
                // Full exception text is sent only when custom errors are off. Otherwise the
                // client sees just "Server Error".
                if (errorText.Length > 0 && !CallBackManager.ShowErrorDetails())
                    errorText = "Server Error";
                this.callBackOutput = string.Format("{0}{1}{0}{2}{0}<error>{0}{3}{0}", CallBackManager.UniqueSeparator,
                                         this.owner.UniqueID, HttpUtility.HtmlEncode(this.postKey), errorText);
                return;
            }

            this.callBackOutput = string.Format("{0}{1}{0}{2}{0}", CallBackManager.UniqueSeparator, this.owner.UniqueID, HttpUtility.HtmlEncode(this.postKey));

            int i = 0;
            // An owner that does not implement the renderer interface yields only the header with
            // no items.
            ICallBackResponseRenderer owner = this.owner as ICallBackResponseRenderer;
            while (owner != null)
            {
                System.IO.StringWriter sw = new System.IO.StringWriter();
                HtmlTextWriter tw = new HtmlTextWriter(sw);

                string id = owner.RenderHtmlAtIndex(tw, i++);

                if (id == null)
                {
                    this.CloseWriter(tw, sw);
                    return;
                }

                string output = sw.GetStringBuilder().ToString().Replace(CallBackManager.UniqueFlag, CallBackManager.RestoreUniqueFlag);
                if (output.Length == 0)
                    output = this.emtpyResponse;

                this.CloseWriter(tw, sw);

                this.callBackOutput = string.Format("{0}{1}{2}{3}{2}", this.callBackOutput, id, CallBackManager.UniqueSeparator, output);
            }
        }
        #endregion

        #region FireError region
        /// <summary>
        /// Adds the exception text to errorToString, one exception per line, so the error frame
        /// reports every failure. It then raises the Error event if anyone subscribed.
        /// </summary>
        void FireError(object ex, bool terminate)
        {
            if (ex != null)
            {
                if (errorToString.Length == 0)
                    errorToString = ex.ToString();
                else
                    errorToString = errorToString + "\n" + ex.ToString();
            }

            if (this.Error == null)
                return;

            UnhandledExceptionEventArgs args = new UnhandledExceptionEventArgs(ex, terminate);
            this.Error(this, args);
        }
        #endregion

        #region OnError region
        /// <summary>
        /// Handles page and application errors during a callback. It finds the server and response
        /// from the sender, or failing that from the page, then reads and clears the last error. It
        /// tells subscribers, replaces the response with an error frame and destroys the manager.
        /// </summary>
        private void OnError(object sender, EventArgs e)
        {
            System.Web.HttpServerUtility server = null;
            System.Web.HttpResponse response = null;
            System.Web.HttpApplication app = sender as System.Web.HttpApplication;
            System.Web.UI.Page page = sender as System.Web.UI.Page;

            if (app != null)
                try
                {
                    server = app.Server;
                    response = app.Response;
                }
                catch (Exception)
                { }

            if (server == null || response == null)
                try
                {
                    if (page == null)
                        page = this.GetPage();

                    if (page != null && server == null)
                        server = page.Server;

                    if (page != null && response == null)
                        response = page.Response;
                }
                catch (Exception)
                { }

            CallBackManager mgr = CallBackManager.GetManager(page, false);

            string str = "Server Error";
            Exception em = null;
            if (server != null)
            {
                em = server.GetLastError();
                if (em != null)
                {
                    if (CallBackManager.ShowErrorDetails())
                        str = em.ToString();
                    // Clearing the error stops ASP.NET from replacing the reply with its own error
                    // page.
                    server.ClearError();
                }
            }

            if (mgr != null)
                mgr.FireError(em == null ? new Exception("Unknown server error") : em, true);

            if (response == null)
                return;

            response.Clear();

            response.Cache.SetCacheability(HttpCacheability.NoCache);
            response.ContentType = "text/html";

            // Unlike the frame built by RenderCallBack, this one has no postKey. The "<error>"
            // marker follows the owner id directly.
            response.Write(CallBackManager.UniqueSeparator);
            if (this.owner != null)
                response.Write(this.owner.UniqueID);
            response.Write(CallBackManager.UniqueSeparator);
            response.Write("<error>");
            response.Write(CallBackManager.UniqueSeparator);
            response.Write(str);
            response.Write(CallBackManager.UniqueSeparator);

            if (mgr != null)
                mgr.Destroy();
        }
        #endregion

        /// <summary>
        /// True only inside a request whose custom errors are off, which is when exception details
        /// are sent to the client.
        /// </summary>
        private static bool ShowErrorDetails()
        {
            System.Web.HttpContext context = System.Web.HttpContext.Current;
            return context != null && !context.IsCustomErrorEnabled;
        }

        #region ResetErrorListeners region
        /// <summary>
        /// Each flag is cleared only when unsubscribing succeeded. The application reference is
        /// dropped either way.
        /// </summary>
        private void ResetErrorListeners()
        {
            if (this.errorPageListener && this.page != null)
            {
                try
                {
                    this.page.Error -= this.OnError;
                    this.errorPageListener = false;
                }
                catch (Exception)
                { }
            }

            if (this.errorApplicationListener && this.application != null)
            {
                try
                {
                    this.application.Error -= this.OnError;
                    this.errorApplicationListener = false;
                }
                catch (Exception)
                { }

                this.application = null;
            }
        }
        #endregion

        #region CloseWriter region
        private void CloseWriter(HtmlTextWriter writer, System.IO.StringWriter sw)
        {
            writer.Close();
            sw.Close();
        }
        #endregion

        /// <summary>
        /// Returns the nearest HtmlForm among the control's ancestors. Failing that, it returns the
        /// last top-level HtmlForm in the page's controls, or null.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static HtmlForm GetHtmlForm(Page page, Control control)
        {
            if (control != null)
                while ((control = control.Parent) != null)
                {
                    if (control is HtmlForm)
                        return (HtmlForm) control;
                }

            int i = page.Controls.Count;
            while (i-- > 0)
            {
                control = page.Controls[i];
                if (control is HtmlForm)
                    return (HtmlForm)control;
            }

            return null;
        }
    }
}
