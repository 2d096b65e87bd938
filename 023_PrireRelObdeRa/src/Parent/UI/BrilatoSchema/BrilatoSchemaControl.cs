/*
 * Declares the fields and lifecycle of a Windows Forms user control that lays out a form of
 * panels, labels, text boxes, check boxes, a date picker and a save button, with a GUIValidator
 * and an ErrorProvider alongside the inputs. Its thirteen question groups, Q1 to Q13, each have
 * four check boxes and one score text box. The constructor runs InitializeComponent first and
 * SetupQuestionContainers second. Dispose releases the component container before the base class
 * releases the control itself.
 */
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

using PrireRel.Controls;

namespace PrireRel.ObdeRa.Parent.UI.BrilatoSchema
{
    public partial class BrilatoSchemaControl : UserControl
    {      
        /// <summary>
        /// Most fields use types from PrireRel.Controls. System.Windows.Forms.Panel is written out
        /// in full where it is used, so that it is not taken for Controls.Panel.
        /// </summary>
        private Controls.Panel panelBottom;
        private System.Windows.Forms.Panel panelMid;
        private Controls.Panel panel2;
        private Controls.Panel panel3;
        private Controls.GUIWatcher guiWatcher1;
        private Controls.Panel panelTopBrilatoSchema;
        /// <summary>
        /// This field is internal, not private, so other classes in the same assembly can read or
        /// set the visitation date directly. The same applies to the summary reasons box, the
        /// validator and the child name and Cpr value labels.
        /// </summary>
        internal Controls.SimpleDateTimePicker simpleDateTimePickerBrilatoVisitationondate;
        private Controls.Label labelBrilatoCreateDate;
        private Controls.Label labelBrilatoVisitationdate;
        private Controls.Label labelBrilatoMorsPhysicalBehaviour;
        private Controls.Label labelctrBrilatoVisitCreator;
        private Controls.Label labelBrilatoVisitCreatorValue;
        private Controls.Label labelBrilatoVisitationPresent;
        private Controls.Label labelBrilatoVisitCreateDateValue;
        private Controls.Panel panel18;
        private Controls.Panel panel19;
        private Controls.Panel panel21;
        private Controls.Panel panel27;
        private Controls.Panel panel32;
        private Controls.Panel panel33;
        private Controls.Panel panel37;
        private Controls.Panel panel38;
        private Controls.Panel panel39;
        private Controls.TextBox textBoxBrilatoMumAge;
        private Controls.Label labelBrilatoMumAge;
        private Controls.Label labelBrilatoGenerel;
        private Controls.CheckBox checkBoxBrilatoFirstBorn;
        private Controls.CheckBox checkBoxBrilatoSecondBorn;
        private Controls.Label labelBrilatoScore;
        private Controls.Label labelBrilatoLastWeek;
        /// <summary>
        /// These are the first of thirteen blocks, Q1 through Q13, and each block has the same
        /// shape: four check boxes named with suffixes _1 to _4 and one TextBox named QnScore. The
        /// fields are not declared in question order; they are scattered among their panels and
        /// labels. Find a question's controls by name, not by where the field sits.
        /// </summary>
        private Controls.CheckBox checkBoxQ1_1;
        private Controls.CheckBox checkBoxQ1_2;
        private Controls.CheckBox checkBoxQ1_3;
        private Controls.CheckBox checkBoxQ1_4;
        private Controls.Label labelBrilato1Laugh;
        private Controls.TextBox textBoxBrilatoSummarizeScore;
        private Controls.CheckBox checkBoxBrilatoSummarizeReasons;
        private Controls.CheckBox checkBoxBrilatoSummarizeNoFillIn;
        private Controls.Label labelBrilato14Summarize;
        internal Controls.TextBox textBoxBrilatoSummarizeReasons;
        private Controls.Label labelBrilatoSummarizeScore;
        private Controls.CheckBox checkBoxBrilatoSummarizeReference;
        private Controls.Button buttonctrlBrilatoSave;
        private Controls.CheckBox checkBoxBrilato2ndTime;
        private Controls.CheckBox checkBoxBrilato1stTime;
        private Controls.Label label1;
        private Controls.TextBox textBoxQ1Score;
        private Controls.TextBox textBoxBrilatoChildAge;
        private Controls.Label labelBrilatoChildAge;
        /// <summary>
        /// Like panelMid, this is a plain WinForms Panel rather than a Controls.Panel. Code that
        /// expects members found only on the PrireRel panel type will not see them here.
        /// </summary>
        private System.Windows.Forms.Panel panelBrilatoDetail;
        private Controls.Label labelMumAgeUnit;
        private Controls.Label labelChildAgeUnit;
        /// <summary>
        /// This field is internal so code outside the class, within the assembly, can reach the
        /// validator.
        /// </summary>
        internal PrireRel.Controls.GUIValidator guiValidator1;
        /// <summary>
        /// An ErrorProvider shows an error icon and tooltip next to a control once an error string
        /// is set for that control. It is the standard WinForms way to flag input problems beside
        /// the offending field.
        /// </summary>
        private ErrorProvider BrilatoErrorProvider;
        private Controls.CheckBox checkBoxBrilato3rdTime;
        private Controls.Label labelCpr;
        internal Controls.Label labelCprValue;
        internal Controls.Label labelChildNameValue;
        private Controls.Label labelChildName;
        private Controls.Panel panel45;
        private Controls.CheckBox checkBoxQ13_1;
        private Controls.CheckBox checkBoxQ13_2;
        private Controls.CheckBox checkBoxQ13_3;
        private Controls.CheckBox checkBoxQ13_4;
        private Controls.Panel panel46;
        private Controls.TextBox textBoxQ13Score;
        private Controls.Panel panel1;
        private Controls.CheckBox checkBoxQ12_1;
        private Controls.CheckBox checkBoxQ12_2;
        private Controls.CheckBox checkBoxQ12_3;
        private Controls.CheckBox checkBoxQ12_4;
        private Controls.Panel panel47;
        private Controls.Label labelBrilato13;
        private Controls.Panel panel42;
        private Controls.CheckBox checkBoxQ10_1;
        private Controls.CheckBox checkBoxQ10_2;
        private Controls.CheckBox checkBoxQ10_3;
        private Controls.CheckBox checkBoxQ10_4;
        private Controls.Panel panel4;
        private Controls.TextBox textBoxQ12Score;
        private Controls.Panel panel43;
        private Controls.TextBox textBoxQ10Score;
        private Controls.Panel panel5;
        private Controls.CheckBox checkBoxQ11_1;
        private Controls.CheckBox checkBoxQ11_2;
        private Controls.CheckBox checkBoxQ11_3;
        private Controls.CheckBox checkBoxQ11_4;
        private Controls.Panel panel6;
        private Controls.Label labelBrilato12;
        private Controls.Panel panel36;
        private Controls.CheckBox checkBoxQ9_1;
        private Controls.CheckBox checkBoxQ9_2;
        private Controls.CheckBox checkBoxQ9_3;
        private Controls.CheckBox checkBoxQ9_4;
        private Controls.Panel panel7;
        private Controls.TextBox textBoxQ11Score;
        private Controls.Panel panel44;
        private Controls.Label labelBrilato10;
        private Controls.Panel panel8;
        private Controls.Label labelBrilato11;
        private Controls.Panel panel40;
        private Controls.TextBox textBoxQ9Score;
        private Controls.Panel panel31;
        private Controls.CheckBox checkBoxQ8_1;
        private Controls.CheckBox checkBoxQ8_2;
        private Controls.CheckBox checkBoxQ8_3;
        private Controls.CheckBox checkBoxQ8_4;
        private Controls.Panel panel41;
        private Controls.Label labelBrilato9;
        private Controls.Panel panel34;
        private Controls.TextBox textBoxQ8Score;
        private Controls.Panel panel28;
        private Controls.CheckBox checkBoxQ7_1;
        private Controls.CheckBox checkBoxQ7_2;
        private Controls.CheckBox checkBoxQ7_3;
        private Controls.CheckBox checkBoxQ7_4;
        private Controls.Panel panel35;
        private Controls.Label labelBrilato8;
        private Controls.Panel panel29;
        private Controls.TextBox textBoxQ7Score;
        private Controls.Panel panel24;
        private Controls.CheckBox checkBoxQ6_1;
        private Controls.CheckBox checkBoxQ6_2;
        private Controls.CheckBox checkBoxQ6_3;
        private Controls.CheckBox checkBoxQ6_4;
        private Controls.Panel panel30;
        private Controls.Label labelBrilato7;
        private Controls.Panel panel20;
        private Controls.CheckBox checkBoxQ5_1;
        private Controls.CheckBox checkBoxQ5_2;
        private Controls.CheckBox checkBoxQ5_3;
        private Controls.CheckBox checkBoxQ5_4;
        private Controls.Panel panel25;
        private Controls.TextBox textBoxQ6Score;
        private Controls.Panel panel22;
        private Controls.TextBox textBoxQ5Score;
        private Controls.Panel panel26;
        private Controls.Label labelBrilato6;
        private Controls.Panel panel15;
        private Controls.CheckBox checkBoxQ4_1;
        private Controls.CheckBox checkBoxQ4_2;
        private Controls.CheckBox checkBoxQ4_3;
        private Controls.CheckBox checkBoxQ4_4;
        private Controls.Panel panel23;
        private Controls.Label labelBrilato5;
        private Controls.Panel panel16;
        private Controls.TextBox textBoxQ4Score;
        private Controls.Panel panel12;
        private Controls.CheckBox checkBoxQ3_1;
        private Controls.CheckBox checkBoxQ3_2;
        private Controls.CheckBox checkBoxQ3_3;
        private Controls.CheckBox checkBoxQ3_4;
        private Controls.Panel panel17;
        private Controls.Label labelBrilato4;
        private Controls.Panel panel13;
        private Controls.TextBox textBoxQ3Score;
        private Controls.Panel panel9;
        private Controls.CheckBox checkBoxQ2_1;
        private Controls.CheckBox checkBoxQ2_2;
        private Controls.CheckBox checkBoxQ2_3;
        private Controls.CheckBox checkBoxQ2_4;
        private Controls.Panel panel14;
        private Controls.Label labelBrilato3;
        private Controls.Panel panel10;
        private Controls.TextBox textBoxQ2Score;
        private Controls.Panel panel11;
        private Controls.Label labelBrilato2;
        /// <summary>
        /// This container holds components that are tied to the control's lifetime. Dispose
        /// releases it only when it is not null.
        /// </summary>
        private System.ComponentModel.IContainer components;

        public BrilatoSchemaControl()
        {
            // Fields stay null until they are assigned. Any code in the constructor that touches
            // the controls must come after this call.
            InitializeComponent();
            // This call runs after InitializeComponent, so it sees whatever that call has created
            // and assigned.
            SetupQuestionContainers();
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            // Managed members are released only when disposing is true, which is the call from
            // Dispose(). When the finalizer runs with false, other managed objects may already be
            // finalized and must not be touched. The null check covers the case where the
            // container was never assigned.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // The base call comes last so the control's own disposal still runs after this class's
            // resources are freed.
            base.Dispose(disposing);
        }
    }
}
