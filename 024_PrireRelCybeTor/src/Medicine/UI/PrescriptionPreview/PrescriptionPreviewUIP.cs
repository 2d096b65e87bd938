/*
 * Draws a prescription preview on a panel and prints it on demand. startFunction() builds the
 * control and a PrescriptionPreview and hooks the panel's Paint event to draw it.
 * startFunction(args) then copies patient, ordinations and prescription from the arguments into
 * that preview, and binds the Apply menu item, which is also the Enter key target, to printing.
 * NotifyEnvironmentChange reapplies arguments later, so it must come after startFunction has
 * created the preview and control.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Drawing.Printing;
using System.Reflection;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Interfaces;
using PrireRel.CybeTor.Drug.DL;
using PrireRel.CybeTor.Framework;
using log4net;

namespace PrireRel.CybeTor.Medicine.UI.PrescriptionPreview
{
  public class PrescriptionPreviewUIP : ToolContextUIPBase
  {

    private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

    private ctrlPrescriptionPreview userCtrl;
    private IPatient patientObject;
    private ArrayList ordinarionObjects;
    private PrescriptionObject prescriptionObject;
    private PrescriptionPreview prescriptionPreview;

    public override bool ShowButtonsPanel { get { return false; } }
    public PrescriptionPreviewUIP()
		{
			this.FunctionID = "M160C";
			this.FunctionName = "Prescription Preview";
			this.userCtrl = null;
      this.patientObject = null;
      this.ordinarionObjects = null;
      this.prescriptionObject = null;
      this.prescriptionPreview = null;
		}
		public override bool QueryClose()
		{
			return true;
		}
		public override void Dispose()
		{
			this.Dispose(true);
		}

    public override void OnUIPActivated()
    {
    }

    public override void startFunction()
    {
      this.userCtrl = new ctrlPrescriptionPreview();
      this.MainControl = userCtrl;
      this.setWrappingContext(enumUIPContext.Tool);

      this.prescriptionPreview = new PrescriptionPreview();
      this.userCtrl.childPanel.Paint += new PaintEventHandler(this.OnPaint);

      this.MenuItemOK = null;
      this.MenuItemCancel = null;
      this.MenuItemOK = null;
      this.MenuItemCancel = null;
      // Apply stays hidden, yet startFunction(args) still makes it the Enter-key target and the
      // print trigger.
      this.MenuItemApply.Visible = false;
    }
    public override void startFunction(FunctionArguments args)
    {
      base.startFunction(args);
      // Base handling runs first, then control and preview creation, then the arguments, whose
      // setter needs both of them to exist.
      this.startFunction();

      this.SetFuncArgsObjectsToPrescriptionPreview(args);

      // Assign delegates
      this.MenuItemEnterKey = MenuItemApply;
      this.MenuItemApply.Click += new EventHandler(OnPrint);
    }

    //
    // OnPaint 
    // 
    // Lets Prescription print object print its contents
    // to this UIP's child panel.
    // 
    private void OnPaint(object sender, PaintEventArgs e)
    {
      // Draws into a fixed strip 470 pixels wide at the panel's top-left, as tall as the panel.
      int width = 470;
      int height = this.userCtrl.childPanel.Height;
      Rectangle left_half = new Rectangle(0, 0, width, height);
      this.prescriptionPreview.PrintContents(e.Graphics, left_half);      
    }

    private void OnPrint(object sender, System.EventArgs e)
    {
      try 
      {
        if (this.prescriptionPreview != null)
        {     
          this.prescriptionPreview.Print();
        }
      }
      catch (Exception)
      {
        // Any exception from printing is caught and shown as the "PrescriptionPrintError" user
        // message.
        this.DisplayUserMessage("PrescriptionPrintError");
      }
    }

    public override void NotifyEnvironmentChange(FunctionArguments args)
    {
      SetFuncArgsObjectsToPrescriptionPreview(args);
    }

    private void SetFuncArgsObjectsToPrescriptionPreview(FunctionArguments args)
    {
      // Each key is optional and a missing key keeps the earlier value, so NotifyEnvironmentChange
      // can update just one part.
      if (args.Contains("patientObject"))
      {
        IPatient p = (IPatient) args["patientObject"];
        this.prescriptionPreview.patient = p;
        this.patientObject = p;
      }
      if (args.Contains("ordinationObjects"))
      {
        ArrayList ordinations = args["ordinationObjects"] as ArrayList;
        this.prescriptionPreview.ordinationList = ordinations;
        this.ordinarionObjects = ordinations;
      }
      if (args.Contains("prescriptionObject"))
      {
        PrescriptionObject prescriptionObject = (PrescriptionObject) args["prescriptionObject"];
        this.prescriptionPreview.prescription = prescriptionObject;
        this.prescriptionObject = prescriptionObject;
        // When the IsCybeTor product flag is set, the prescription's ApprovedBy is set to the
        // logged-in user's id.
        if (PrireRel.Framework.Product.IsCybeTor)
            this.prescriptionObject.ApprovedBy = LoggedUserProfile.UserId;
      }

      // Refresh repaints the panel at once, so OnPaint redraws it with the new data.
      this.userCtrl.childPanel.Refresh();
    }
  }
}
