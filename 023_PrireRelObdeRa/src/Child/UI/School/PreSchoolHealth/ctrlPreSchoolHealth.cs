/*
 * Declares the pre-school health visit form as a WinForms UserControl. It holds the visit date,
 * who was present, the child's mood in general and at school, meals, physical activity,
 * parent–child relation and observations of the child, plus a save button. Each topic pairs its
 * checkboxes with a comment text box, a referral box and a no-comments box. The constructor runs
 * InitializeComponent and then setValidatingLabels, in that order. Dispose releases the shared
 * components container.
 */
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.ObdeRa.Controls;
using System.Resources;

namespace PrireRel.ObdeRa.Child.UI.School.PreSchoolHealth
{
    public partial class ctrlPreSchoolHealth : UserControl
    {
        /// <summary>
        /// Control types are written with their full namespace because System.Windows.Forms,
        /// PrireRel.Controls and PrireRel.ObdeRa.Controls are all imported and each supplies types
        /// such as Label and Panel. A short name would be ambiguous and would not compile. Keep the
        /// full names when swapping a field between the platform control and a custom one.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Panel panelTop;
        /// <summary>
        /// The middle panel is the plain platform panel, unlike the top and bottom panels, so any
        /// members that only the custom panel adds are not available on it.
        /// </summary>
        private System.Windows.Forms.Panel panelMid;
        private PrireRel.ObdeRa.Controls.Panel panelBottom;
        private PrireRel.ObdeRa.Controls.Panel panel17;
        private PrireRel.ObdeRa.Controls.Panel panel20;
        private PrireRel.ObdeRa.Controls.Panel panel21;
        private PrireRel.ObdeRa.Controls.Panel panel22;
        private PrireRel.ObdeRa.Controls.Panel panel23;
        private PrireRel.ObdeRa.Controls.Panel panel24;
        private PrireRel.ObdeRa.Controls.Panel panel25;
        private PrireRel.ObdeRa.Controls.Panel panel27;
        private PrireRel.ObdeRa.Controls.Panel panel28;
        /// <summary>
        /// The save button is the only button field, so any save action on this form reaches the
        /// user through this control.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Button buttonSave;
        /// <summary>
        /// The four presence checkboxes (others, father, mother, child alone) form the "present"
        /// group, with labelPresent as its caption and validatingPresentLabel as its validation
        /// message.
        /// </summary>
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxOthersPresent;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxFatherPresent;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMotherPresent;
        private System.Windows.Forms.Panel panelEstablishingSchemaDetail;
        private PrireRel.ObdeRa.Controls.Label labelParentChildIA;
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        private PrireRel.ObdeRa.Controls.Panel panel5;
        private PrireRel.ObdeRa.Controls.Panel panel8;
        private PrireRel.ObdeRa.Controls.Label label29;
        private PrireRel.ObdeRa.Controls.Panel panel9;
        private PrireRel.ObdeRa.Controls.Panel panel10;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildAlone;
        /// <summary>
        /// Only this field is internal, so other code in the same assembly can read or set the
        /// visit date picker directly; the other fields are private.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerPreSchoolHealthVisitationDate;
        private PrireRel.ObdeRa.Controls.Label labelPreSchoolHealthCreatedBy;
        private PrireRel.ObdeRa.Controls.Label labelPreSchoolHealthCreatedDate;
        private PrireRel.ObdeRa.Controls.Label labelPresent;
        private PrireRel.ObdeRa.Controls.Label labelPreSchoolHealthVisitationDate;
        private PrireRel.ObdeRa.Controls.Label labelPreSchoolHealthTitle;
        private PrireRel.ObdeRa.Controls.Label labelPreSchoolHealthCreatedDateDate;
        private PrireRel.ObdeRa.Controls.Label labelPreSchoolHealthCreatedByValue;
        /// <summary>
        /// This label comes from PrireRel.Controls, while every other custom control here comes
        /// from PrireRel.ObdeRa.Controls, so the two label types need not share members.
        /// </summary>
        private PrireRel.Controls.Label labelHealthReview;
        private PrireRel.ObdeRa.Controls.Label labelChildPerspective;
        /// <summary>
        /// The eight picture boxes are platform controls with no other link in the shown code.
        /// </summary>
        private System.Windows.Forms.PictureBox pictureBox1;
        private System.Windows.Forms.PictureBox pictureBox2;
        private System.Windows.Forms.PictureBox pictureBox3;
        private System.Windows.Forms.PictureBox pictureBox4;
        private System.Windows.Forms.PictureBox pictureBox5;
        private System.Windows.Forms.PictureBox pictureBox6;
        private System.Windows.Forms.PictureBox pictureBox7;
        private System.Windows.Forms.PictureBox pictureBox8;
        private PrireRel.ObdeRa.Controls.Label labelChildObservation;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxPhysicalActivityReferral;
        private PrireRel.ObdeRa.Controls.Label labelChildMostlyFeel;
        /// <summary>
        /// The checkboxes for how the child feels at school run in four steps from very happy to
        /// unhappy, with validatingChildHappyInSchoolLabel as their validation message.
        /// </summary>
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildInSchoolMostlyFeelHappy;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildInSchoolMostlyFeelVeryHappy;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildInSchoolMostlyFeelNeutral;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildInSchoolMostlyFeelUnhappy;
        private PrireRel.ObdeRa.Controls.Label labelChildInSchoolMostlyFeel;
        /// <summary>
        /// The checkboxes for how the child mostly feels use the same four steps as the school
        /// group, with validatingChildHappyLabel as their validation message, so a change to one
        /// set of steps usually needs the same change in the other.
        /// </summary>
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildMostlyFeelHappy;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildMostlyFeelVeryHappy;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildMostlyFeelNeutral;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildMostlyFeelUnhappy;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxPhysicalActivityLessThanAnHour;
        private PrireRel.ObdeRa.Controls.Label lavelPhysicalActivityComments;
        private PrireRel.ObdeRa.Controls.TextBox textBoxPhysicalActivityComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxParentChildRelationReferral;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMealSoftDrinks;
        private PrireRel.ObdeRa.Controls.TextBox textBoxMealComments;
        private PrireRel.ObdeRa.Controls.Label labelMealComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMealMilk;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMealFruitVegetables;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMealEatAtSchool;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMealOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMealLunch;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMealBreakfast;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMealInBetweenMeal;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMealSweets;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxParentChildRelationNoComments;
        private PrireRel.ObdeRa.Controls.Label labelParentChildRelation;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMealReferral;
        private PrireRel.ObdeRa.Controls.Label labelPhysicalActivity;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxPhysicalActivityNoComments;
        private PrireRel.ObdeRa.Controls.Label labelMeal;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMealNoComments;
        private PrireRel.ObdeRa.Controls.Label labelParentChildRelationComments;
        private PrireRel.ObdeRa.Controls.TextBox textBoxParentChildRelationComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxParentChildRelationOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxParentChildRelationMentalCare;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxParentChildRelationPhysicalCare;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxParentChildRelationContact;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildObservationReferral;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildObservationSeekingContact;
        private PrireRel.ObdeRa.Controls.TextBox textBoxChildObservationComments;
        private PrireRel.ObdeRa.Controls.Label labelChildObservationComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildObservationHygiene;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildObservationIntroverted;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildObservationOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildObservationDisruptive;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildObservationSad;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildObservationLackingEyeContact;
        private PrireRel.ObdeRa.Controls.Label labelConclusion;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildObservationNoComments;
        /// <summary>
        /// The validating labels are separate controls from the error provider, so a message can be
        /// shown as label text, as a provider icon, or both.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Label validatingPresentLabel;
        private PrireRel.ObdeRa.Controls.Label validatingChildHappyInSchoolLabel;
        private PrireRel.ObdeRa.Controls.Label validatingChildHappyLabel;
        /// <summary>
        /// A WinForms ErrorProvider shows an error icon and tooltip beside whichever control it is
        /// given. This one serves the whole form, so setting an error on one control leaves the
        /// others unchanged.
        /// </summary>
        private System.Windows.Forms.ErrorProvider preschoolHealthErrorProvider;
        private PrireRel.ObdeRa.Controls.Label labelValidatingClassLevel;
        /// <summary>
        /// The first-grade and zero-grade checkboxes hold the class level, and
        /// labelValidatingClassLevel carries the validation message for that choice.
        /// </summary>
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxFirstGrade;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxZeroGrade;
        private PrireRel.ObdeRa.Controls.Label labelIntroductorySchoolingationTactileSensingGrade;
        /// <summary>
        /// Dispose releases this container. It stays null until something assigns it, which is why
        /// Dispose checks it before use.
        /// </summary>
        private System.ComponentModel.IContainer components;

        public ctrlPreSchoolHealth()
        {
            // setValidatingLabels runs after this call, so anything it touches that this call has
            // not set up is still null at that point.
            InitializeComponent();
            setValidatingLabels();
        }

        protected override void Dispose(bool disposing)
        {
            // The container is released only on an explicit Dispose (disposing true) and only when
            // it was created. A finalizer pass, with disposing false, leaves it alone, and a null
            // container is skipped instead of throwing.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // base.Dispose runs on every path, whether or not the container was released, so the
            // control's own resources are always freed.
            base.Dispose(disposing);
        }
    }
}
