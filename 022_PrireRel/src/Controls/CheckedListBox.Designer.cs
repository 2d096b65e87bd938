using System;
using System.Windows.Forms;

namespace PrireRel.Controls
{
    public class CheckedListBox : System.Windows.Forms.CheckedListBox
    {
        private bool checkstatechanged = false;

        #region Component Designer generated code

        public event EventHandler CheckedStateChanged;

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            if (checkstatechanged)
            {
                checkstatechanged = false;
                OnCheckedStateChanged(EventArgs.Empty);
            }
        }

        protected virtual void OnCheckedStateChanged(EventArgs e)
        {
            if (CheckedStateChanged != null)
            {
                CheckedStateChanged(this, e);
            }
        }

        protected override void OnItemCheck(ItemCheckEventArgs ice)
        {
            base.OnItemCheck(ice);
            checkstatechanged = true;
            if (IsHandleCreated)
            {
                BeginInvoke(new MethodInvoker(RaisePendingCheckedStateChanged));
            }
        }

        private void RaisePendingCheckedStateChanged()
        {
            if (checkstatechanged)
            {
                checkstatechanged = false;
                OnCheckedStateChanged(EventArgs.Empty);
            }
        }

        /// <summary>
        /// Markér at alle items er valgt.
        /// </summary>
        public void CheckAll()
        {
            for (int i = 0; i < this.Items.Count; i++)
            {
                this.SetItemChecked(i, true);
            }
        }

        /// <summary>
        /// Fjern alle markeringer fra de valgte items.
        /// </summary>
        public void UnCheckAll()
        {
            for (int i = 0; i < this.Items.Count; i++)
            {
                this.SetItemChecked(i, false);
            }
        }
        #endregion
    }
}
