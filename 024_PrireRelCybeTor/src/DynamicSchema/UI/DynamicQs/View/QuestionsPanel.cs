/*
 * Turns dynamic schema XML into a scrollable form of question controls. LoadXML clears the view
 * and has a DQGenerator parse the XML into DQObjects and group definitions. It then creates one
 * QuestionItem per object and calls RenderUI, which puts items whose group id is known into sized
 * group boxes, sorts boxes and loose items together, numbers their tab order and places them in a
 * new ScrollablePanel. Events raised by the items are re-raised from this panel, and size changes
 * resize the parent group box and keep the caret visible. Answers are read, written, validated and
 * saved by walking the QuestionItems list.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.DynamicSchema.BM;

using System.Collections.Generic;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls;
using PrireRel.Controls;
using PrireRel.CybeTor.Journal.BM.Model;
using IO = System.IO;
using GroupBox = PrireRel.Controls.GroupBox;
using PrireRel.CybeTor.Controls;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View
{


    /// <summary>
    /// Shows the questions of a dynamic schema, grouped and in tab order.
    /// </summary>
    public class QuestionsPanel : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Group definitions by group id from the last LoadXML; RenderUI only wraps an item in a
        /// group box when its id is a key here.
        /// </summary>
        Dictionary<string, Group> _htGroups = new Dictionary<string, Group>();
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;
        /// <summary>
        /// QuestionItems in the sorted DQObject order, filled by PreloadQuestions and emptied by
        /// Clear.
        /// </summary>
        private ArrayList alQuestionItems = new ArrayList();
        private ScrollablePanel _scrollPanel = null;

        public event EventHandler FieldChanged;

        /// <summary>
        /// Passed to the DQGenerator constructor, so it must be set before LoadXML to take effect.
        /// </summary>
        private bool _isDesignMode = false;

        /// <summary>
        /// One SKS code is appended per loaded question, in the same order as QuestionItems; Clear
        /// empties whatever list is currently assigned.
        /// </summary>
        private ArrayList _sksCodesCollection = null;

        public QuestionsPanel()
        {
            //
            // Required for Windows.Forms Class Composition Designer support
            //
            InitializeComponent();

            this.IsDesignMode = false;
            this._sksCodesCollection = new ArrayList();
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.AutoScroll = true;
            this.AutoScrollMargin = new System.Drawing.Size(5, 0);
            this.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.Name = "QuestionsPanel";
            this.Size = new System.Drawing.Size(748, 344);
        }
        #endregion

        /// <summary>
        /// Works in two passes: first each item goes into the group box for its group id (the box
        /// is created the first time a known id is met), or straight into the render pool if the id
        /// is unknown; then each box is sorted, sized and pooled. Loose items and boxes are finally
        /// sorted, tab-numbered and shown.
        /// </summary>
        private void RenderUI()
        {
            ArrayList aRenderPool = new ArrayList();
            // Boxes built during this render only, keyed by group id, so items sharing an id land
            // in the same box.
            Hashtable htGroups = new Hashtable();
            foreach (QuestionItem qi in this.QuestionItems)
            {
                GroupBox gb = null;
                if (htGroups.ContainsKey(qi.DQObject.groupid))
                {
                    gb = (GroupBox)htGroups[qi.DQObject.groupid];
                    gb.Controls.Add(qi);
                }
                else if (this._htGroups.ContainsKey(qi.DQObject.groupid))
                {
                    Group g = this._htGroups[qi.DQObject.groupid];
                    gb = new GroupBox();
                    gb.Tag = g;
                    gb.Text = g.Text;
                    htGroups[qi.DQObject.groupid] = gb;

                    gb.Controls.Add(qi);

                }
                else
                {
                    aRenderPool.Add(qi);
                }
            }

            foreach (DictionaryEntry de in htGroups)
            {
                GroupBox gb = (GroupBox)de.Value;

                SortGroupBox(gb);
                gb.Dock = DockStyle.Top;
                int totalHeight = 0;
                foreach (Control ctrl in gb.Controls)
                {
                    totalHeight += ctrl.Height;
                }
                // Box height is the sum of its children plus 40, e.g. two items of 60 and 80
                // pixels give a 180 pixel box.
                gb.Height = totalHeight + 40;
                aRenderPool.Add(gb);
            }

            this.DockPadding.All = 1;

            // Sorting after the boxes are added is what fixes their place, since Hashtable
            // enumeration order is not defined.
            aRenderPool.Sort(new VisualElementComparer());

            SetTabOrder(aRenderPool);

            this.AddControlsToView(aRenderPool);
        }

        /// <summary>
        /// Re-adds the box's children in comparer order, because the Controls collection order is
        /// what SetTabOrder walks; Controls.Clear here only detaches the children.
        /// </summary>
        private void SortGroupBox(GroupBox gb)
        {
            ArrayList al = new ArrayList();
           
            foreach (Control item in gb.Controls)
            {
                al.Add(item);
            }
            al.Sort(new VisualElementComparer());
            gb.Controls.Clear();
            gb.Controls.AddRange((Control[])al.ToArray(typeof(Control)));
           
        }

        /// <summary>
        /// Walks the list from last to first with one shared counter starting at 0, passed by ref
        /// so each QuestionItem advances it. A group box takes the next index before its own items,
        /// which are also walked last to first; for [A, G(B, C)], G gets 1, then C and B are
        /// numbered, then A.
        /// </summary>
        private static void SetTabOrder(ArrayList alVisualElements)
        {
            int tabindex = 0;
            for (int i = alVisualElements.Count - 1; i >= 0; i--)
            {
                Control ctrl = (Control)alVisualElements[i];
                if (ctrl is QuestionItem)
                {
                    ((QuestionItem)ctrl).SetTabOrder(ref tabindex);
                }
                else if (ctrl is GroupBox)
                {
                    GroupBox gb = ((GroupBox)ctrl);
                    gb.TabIndex = ++tabindex;
                    for (int j = gb.Controls.Count - 1; j >= 0; j--)
                    {
                        if (gb.Controls[j] is QuestionItem)
                        {
                            ((QuestionItem)gb.Controls[j]).SetTabOrder(ref tabindex);
                        }
                    }
                }
            }
        }

        public ScrollablePanel ScrollPanel
        {
            get { return _scrollPanel; }
            set { _scrollPanel = value; }
        }

        /// <summary>
        /// Controls are added in the sorted list order, and the suspend and resume pair makes the
        /// single Controls.Add lay out once.
        /// </summary>
        private void AddControlsToView(ArrayList al)
        {
            // Each render builds a new ScrollablePanel. Clear removes the previous one from the
            // Controls collection and disposes it.
            this.ScrollPanel = new ScrollablePanel();
            ScrollPanel.Dock = DockStyle.Fill;

            for (int i = 0; i < al.Count; i++)
            {
                Control ctrl = (Control)al[i];
                ScrollPanel.AddControl(ctrl);
            }

            this.SuspendLayout();
            this.Controls.Add(this.ScrollPanel);
            this.ResumeLayout(true);
        }


        /// <summary>
        /// The ScrollPanel property keeps pointing at the disposed panel until AddControlsToView
        /// replaces it.
        /// </summary>
        private void ClearControlsFromView()
        {
            this.Controls.Clear();
            if (this.ScrollPanel != null)
            {
                this.ScrollPanel.Dispose();
            }
        }

        /// <summary>
        /// An empty list returns before clearing anything; LoadXML has already called Clear, so the
        /// view still ends up empty.
        /// </summary>
        private void PreloadQuestions(List<DQObject> alDQObjects)
        {
            if (alDQObjects.Count == 0)
                return;

            // Uses the default comparer, so question order comes from DQObject's own comparison.
            alDQObjects.Sort();

            // Object events are wired to this panel before the item is created, then the item's
            // own events are wired after it is created.
            QuestionItems.Clear();

            for (int i = 0; i < alDQObjects.Count; i++)
            {
                DQObject dqo = alDQObjects[i];
                dqo.SchemaDataRequest += new SchemaDataRequestEventHandler(this.QuestionItem_SchemaDataRequest);
                dqo.UIPLaunchEvent += new UIPLaunchEventHandler(this.QuestionItem_UIPLaunchEvent);

                QuestionItem qi = dqo.CreateQuestionItem();
                qi.Dock = DockStyle.Top;
                QuestionItems.Add(qi);

                // Add Field change event to update completion indicator
                qi.FieldChanged += new EventHandler(this.QuestionItem_FieldChanged);
                qi.BeforeSizeChange += new SizeChangeEventHandler(this.QuestionItem_BeforeSizeChange);
                qi.SizeChange += new SizeChangeEventHandler(this.QuestionItem_SizeChange);
                qi.AfterSizeChange += new SizeChangeEventHandler(this.QuestionItem_AfterSizeChange);
                qi.RequestFocus += this.QuestionItem_RequestFocus;
                SksCodesCollection.Add(dqo.SKSCode);
            }

        }

        /// <summary>
        /// Only RequestFocusEventArgs carry the control to scroll to; other arguments are ignored.
        /// </summary>
        private void QuestionItem_RequestFocus(object sender, EventArgs e)
        {
            if (e is RequestFocusEventArgs)
            {
                this.ScrollPanel.EnsureVisible((e as RequestFocusEventArgs).Control);
            }
        }

        /// <summary>
        /// The order matters: Clear must run first, the groups are read from the same generator
        /// after parsing, and RenderUI needs both QuestionItems and _htGroups set.
        /// </summary>
        public void LoadXML(string sxml)
        {
            this.Clear();

            DQGenerator generator = new DQGenerator(this.IsDesignMode);
            List<DQObject> alDQObjects = generator.GetAllObjects(sxml);
            this._htGroups = generator.GetAllGroups();
            this.PreloadQuestions(alDQObjects);
            this.RenderUI();
        }

        /// <summary>
        /// Same sequence as the string overload, reading the schema from a stream.
        /// </summary>
        public void LoadXML(IO.Stream xmlStream)
        {
            this.Clear();

            DQGenerator generator = new DQGenerator(this.IsDesignMode);
            List<DQObject> alDQObjects = generator.GetAllObjects(xmlStream);
            this._htGroups = generator.GetAllGroups();
            this.PreloadQuestions(alDQObjects);
            this.RenderUI();
        }

        public bool IsDesignMode
        {
            get { return this._isDesignMode; }
            set { this._isDesignMode = value; }
        }

        /* IA related functions */
        public void InitializeUIPControls(InterventionItem ii,  ResultItem ri)
        {
            // Only direct children of each answer panel are checked; a DynamicUIPHostBase nested
            // deeper is not given the intervention and result.
            for (int i = 0; i < this.QuestionItems.Count; i++)
            {
                foreach (object o in ((QuestionItem)this.QuestionItems[i]).GetAnswerPanel().Controls)
                {
                    DynamicUIPHostBase dy = o as DynamicUIPHostBase;
                    if (dy != null)
                    {
                        dy.Intervention = ii;
                        dy.Result = ri;
                    }
                }
            }
        }

        /// <summary>
        /// Each value an item returns becomes one Answer: existing Answer objects (including
        /// subclasses) pass through, other values are wrapped with the item's SKS code. For an int
        /// 3 from an item with code X the result is SKSCode X, Key "3", Value 3.
        /// </summary>
        public ArrayList GetAnswers()
        {
            ArrayList al = new ArrayList();
            for (int i = 0; i < this.QuestionItems.Count; i++)
            {
                QuestionItem qi = (QuestionItem)this.QuestionItems[i];
                ArrayList tmpAl = qi.GetAnswerValues();
                foreach (object o in tmpAl)
                {
                    if (typeof(Answer).IsAssignableFrom(o.GetType()))
                    {
                        al.Add(o);
                    }
                    else
                    {
                        Answer a = new Answer();
                        a.SKSCode = qi.DQObject.SKSCode;
                        a.Key = o.ToString();
                        a.Value = o;
                        al.Add(a);
                    }
                }
            }

            return al;
        }

        public void ValidateAnswer()
        {
            for (int i = 0; i < this.QuestionItems.Count; i++)
            {
                ((QuestionItem)this.QuestionItems[i]).ValidateAnswer();
            }
        }
        public void InvokeSave()
        {
            for (int i = 0; i < this.QuestionItems.Count; i++)
            {
                ((QuestionItem)this.QuestionItems[i]).InvokeSave();
            }
        }

        /// <summary>
        /// Every answer is offered to every item as a one-element array, so choosing which item
        /// accepts it is left to SetAnswerValues; a null list is ignored and each element is cast
        /// to Answer.
        /// </summary>
        public void SetAnswers(ArrayList al)
        {
            if (al == null) return;

            foreach (Answer ans in al)
            {
                foreach (QuestionItem qi in this.alQuestionItems)
                {
                    if (qi != null)
                    {
                        qi.SetAnswerValues(new Answer[] { ans });
                    }
                }
            }
        }

        /// <summary>
        /// Matches SKS codes case-insensitively by lowercasing both sides and returns the first
        /// match, or null when none matches.
        /// </summary>
        private QuestionItem GetQuestionItem(string sksCode)
        {
            for (int i = 0; i < this.QuestionItems.Count; i++)
            {
                QuestionItem qi = (QuestionItem)this.QuestionItems[i];
                if (sksCode.ToLower().Equals(qi.DQObject.SKSCode.ToLower()))
                {
                    return qi;
                }
            }
            return null;
        }

        public ArrayList QuestionItems
        {
            get { return this.alQuestionItems; }
        }

        public ArrayList SksCodesCollection
        {
            get { return this._sksCodesCollection; }
            set { this._sksCodesCollection = value; }
        }

        // Forward the field changed event from a questionitem

        private Point oldCaret;
        /// <summary>
        /// Re-raises the item's event with the item as sender, so listeners can tell which question
        /// changed.
        /// </summary>
        private void QuestionItem_FieldChanged(object sender, System.EventArgs e)
        {
            if (FieldChanged != null)
            {
                FieldChanged(sender, e);
            }
        }

        /// <summary>
        /// Removes and disposes the view before dropping the item references, then resets groups
        /// and codes so the next load starts empty.
        /// </summary>
        public void Clear()
        {
            //Clear the UI view
            this.ClearControlsFromView();

            //Remove references to questionitems
            this.QuestionItems.Clear();

            this._htGroups.Clear();

            _sksCodesCollection.Clear();
        }

        /* UI/Schema related events */
        //UIP Launch
        public event UIPLaunchEventHandler UIPLaunchEvent;

        private void QuestionItem_UIPLaunchEvent(object sender, UIPLaunchRequestEventArgs args)
        {
            if (UIPLaunchEvent != null)
            {
                UIPLaunchEvent( sender,  args);
            }
        }

        /// <summary>
        /// One stored caret is shared by all items; it holds whichever item most recently raised
        /// BeforeSizeChange.
        /// </summary>
        private void QuestionItem_BeforeSizeChange(object sender, SizeChangeEventArgs e)
        {
            oldCaret = e.CursorPos;
        }
        /// <summary>
        /// Converts the new caret point from the sending control's coordinates to screen
        /// coordinates, then into the scroll panel's inner panel, and scrolls that point into view.
        /// Any exception is written to the console and swallowed, so a failed scroll does not
        /// interrupt the edit.
        /// </summary>
        private void QuestionItem_AfterSizeChange(object sender, SizeChangeEventArgs e)
        {
            try
            {
                QuestionItem qi = sender as QuestionItem;
                int newPos = e.CursorPos.Y;
                int oldPos = oldCaret.Y;
                
				Console.WriteLine("client rect = {0}, disprect = {1}, caret {2}, autoscrollpos {3}", ScrollPanel.ClientRectangle, ScrollPanel.DisplayRectangle, e.CursorPos, ScrollPanel.AutoScrollPosition);
                Point pt =( e.Sender as Control).PointToScreen(e.CursorPos);
                Point pt2 = this.ScrollPanel.panel.PointToClient(pt);
                ScrollPanel.EnsureVisible(pt2);
            }
            catch (Exception ex)
            {
                Console.Write(ex);
            }
        }

        /// <summary>
        /// Recomputes the parent box height with the same sum-plus-40 rule as RenderUI; items not
        /// inside a group box are left alone.
        /// </summary>
        private void QuestionItem_SizeChange(object sender, SizeChangeEventArgs e)
        {
            QuestionItem dqi = (QuestionItem)sender;
            if (dqi.Parent != null)
            {
                if (dqi.Parent is GroupBox)
                {
                    GroupBox gb = dqi.Parent as GroupBox;
                    if (gb != null)
                    {
                        int totalHeight = 0;
                        foreach (Control ctrl in gb.Controls)
                        {
                            totalHeight += ctrl.Height;
                        }
                        gb.Height = totalHeight + 40;
                    }
                }
            }
        }
        /* UI/Schema related events */
        public event SchemaDataRequestEventHandler SchemaDataRequest;
        /// <summary>
        /// Passes schema data requests from the DQObjects up to whoever handles this panel's event.
        /// </summary>
        private void QuestionItem_SchemaDataRequest(object sender, SchemaDataRequestEventArgs e)
        {
            if (SchemaDataRequest != null)
            {
                SchemaDataRequest(sender, e);
            }
        }
        #region Links
        /// <summary>
        /// Returns a list of links available in the current questionitems
        /// </summary>
        /// <returns>The link</returns>
        public ArrayList GetLinks()
        {
            // Links are collected in QuestionItems order, and items whose link is null are
            // skipped.
            ArrayList links = new ArrayList();
            foreach (QuestionItem qi in this.QuestionItems)
            {
                if (qi.GetLink() != null)
                {
                    links.Add(qi.GetLink());
                }
            }
            return links;
        }

        /// <summary>
        /// Given a link, will activate the link on the corresponding questionitem
        /// </summary>
        /// <param name="link"></param>
        public void ActivateLink(string link)
        {
            // Uses the first item whose link equals the given one exactly (case-sensitive) and
            // scrolls to the bottom before bringing that item into view; nothing happens when no
            // item matches.
            foreach (QuestionItem qi in this.QuestionItems)
            {
                string qiLink = qi.GetLink();
                if (qiLink != null && qiLink.Equals(link))
                {
                    ScrollPanel.ScrollToBottom();
                    ScrollPanel.EnsureVisible(qi);
                    return;
                }
            }
        }
        #endregion
    }
}
