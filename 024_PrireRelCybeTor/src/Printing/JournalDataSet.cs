/*
 * Builds an in-memory System.Data.DataSet that a journal printout reads: patient, clinic, current
 * user, diagnoses, interventions, materials, their status histories and a journal-entry table that
 * ties them together. Each nested table fixes its own columns and offers Add overloads that either
 * take raw values or flatten a business-model item into one row. Fill clears every table, then
 * walks the patient's diagnoses and interventions from a business manager in separate passes, one
 * table at a time, skipping items the given filter rejects. Rows in different tables are linked
 * only by shared GepjId values, because no DataRelations are declared. The constructor also seeds
 * sample rows, and Fill's Clear removes them before real data goes in.
 */
using System;

namespace PrireRel.CybeTor.Printing {
	#region Filling JournalDataset

	
	/// <summary>
	/// Typed DataSet whose ten public table fields are the report's data sources. Each table name
	/// must be unique within the set, which is why the material tables rename themselves after
	/// inheriting the intervention table's name.
	/// </summary>
	public class JournalDataSet : System.Data.DataSet {

		#region Data types

		/// <summary>
		/// Single-column table for the clinic heading. Fill adds one row holding whatever
		/// GetDepartmentName returns for the patient's clinic.
		/// </summary>
		public class ClinicDataTable : System.Data.DataTable {

			/// <summary>
			/// Columns are per-instance field initializers, so each table object owns its own
			/// DataColumn objects; a DataColumn can belong to only one table at a time.
			/// </summary>
			private System.Data.DataColumn nameColumn = new System.Data.DataColumn("name", typeof(System.String));
			
			public ClinicDataTable()
        :base("clinic"){
				// The order of Columns.Add calls sets the column ordinals, here and in every other
				// table constructor.
				Columns.Add(this.nameColumn);
			}
			
			public void Add(string name) {
				// NewRow gives a detached row with this table's schema, and Rows.Add attaches it;
				// any column not assigned before that stays DBNull.Value because no DefaultValue
				// is set.
				System.Data.DataRow newRow = NewRow();
				newRow[this.nameColumn]= name;
				Rows.Add(newRow);
			}
			
		}

		/// <summary>
		/// Single-row table for the patient heading; Fill puts the person number, first name and
		/// last name of the patient it receives in one row.
		/// </summary>
		public class PatientDataTable : System.Data.DataTable {
			private System.Data.DataColumn patientIdColumn = new System.Data.DataColumn("patientId", typeof(System.String));
			
		 	private System.Data.DataColumn firstNameColumn = new System.Data.DataColumn("firstName", typeof(System.String));
			
	   	    private System.Data.DataColumn lastNameColumn = new System.Data.DataColumn("lastName", typeof(System.String));
			
			public PatientDataTable()
        :base("patient"){
				Columns.Add(this.patientIdColumn);
				Columns.Add(this.firstNameColumn);
				Columns.Add(this.lastNameColumn);
			}
			
			/// <summary>
			/// Arguments are stored in the order given, so a caller that swaps first and last name
			/// gets them swapped in the printout as well.
			/// </summary>
			public void Add(string patientId, string firstName, string lastName) {
				System.Data.DataRow newRow = NewRow();
				newRow[this.patientIdColumn] = patientId;
				newRow[this.firstNameColumn] = firstName;
				newRow[this.lastNameColumn] = lastName;
				Rows.Add(newRow);
			}
			
		}

		/// <summary>
		/// One row per diagnosis that the filter includes; diagGepjId is the key that
		/// DiagnoseStatus.diagnoseId and JournalEntry.DiagnoseId point back to.
		/// </summary>
		public class DiagnoseDataTable : System.Data.DataTable {
			private System.Data.DataColumn diagGepjIdColumn = new System.Data.DataColumn("diagGepjId", typeof(System.String));
			
		 	private System.Data.DataColumn diagLokationColumn = new System.Data.DataColumn("diagLokation", typeof(System.String));
			
	   	    private System.Data.DataColumn diagBegrebColumn = new System.Data.DataColumn("diagBegreb", typeof(System.String));
			
			/// <summary>
			/// Boolean flag for the report to render the diagnosis term struck through.
			/// </summary>
			private System.Data.DataColumn begrebFontStrikethroughColumn = new System.Data.DataColumn("BegrebFontStrikethrough", typeof(System.Boolean));
			
			public DiagnoseDataTable()
        :base("diagnose"){
				Columns.Add(diagGepjIdColumn);
				Columns.Add(diagLokationColumn);
				Columns.Add(diagBegrebColumn);
				Columns.Add(begrebFontStrikethroughColumn);
			}
			
			public void Add(int diagGepjId, string diagLokation, string diagBegreb, bool begrebFontStrikethrough) {
				System.Data.DataRow newRow = NewRow();
				// The int id goes into a String-typed column, so the DataRow stores its converted
				// text, e.g. 1001 is held as "1001".
				newRow[this.diagGepjIdColumn] = diagGepjId;
				newRow[this.diagLokationColumn] = diagLokation;
				newRow[this.diagBegrebColumn] = diagBegreb;
				newRow[this.begrebFontStrikethroughColumn] = begrebFontStrikethrough;
				Rows.Add(newRow);
			}
			
			/// <summary>
			/// Flattens a model diagnosis into one row. The strike flag comes only from the
			/// diagnosis's current Status code, not from its history, and the location text depends
			/// on FDImode.
			/// </summary>
			public void Add(PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem diagnoseItem, bool FDImode) {
				bool toBeRemoved = false;
				if (diagnoseItem.Status.SKScode.Equals("TMTABA02")) { // removed
					toBeRemoved = true;
				}
				
				// Location.FDIText is used for FDI tooth numbering, Location.Text otherwise; the
				// id, term and flag are the same in both branches.
				if (FDImode)
					Add(diagnoseItem.GepjId, diagnoseItem.Location.FDIText, diagnoseItem.Term, toBeRemoved);
				else
					Add(diagnoseItem.GepjId, diagnoseItem.Location.Text, diagnoseItem.Term, toBeRemoved);

			}
		}

		/// <summary>
		/// One row per entry of a diagnosis's status history, so a diagnosis with three history
		/// entries yields three rows sharing the same diagnoseId.
		/// </summary>
		public class DiagnoseStatusDataTable : System.Data.DataTable {
			private System.Data.DataColumn diagnoseIdColumn = new System.Data.DataColumn("diagnoseId", typeof(System.String));
			
		 	private System.Data.DataColumn kontekstIdColumn = new System.Data.DataColumn("kontekstId", typeof(System.String));
			
	   	    private System.Data.DataColumn diagnoseStatusTextColumn = new System.Data.DataColumn("diagnoseStatusText", typeof(System.String));
			
			private System.Data.DataColumn diagnoseStatusDocumentedByColumn = new System.Data.DataColumn("diagnoseStatusDocumentedBy", typeof(System.String));
			
			private System.Data.DataColumn diagnoseStatusDocumentedDateColumn = new System.Data.DataColumn("diagnoseStatusDocumentedDate", typeof(System.DateTime));
			
			private System.Data.DataColumn diagnoseStatusDecidedByColumn = new System.Data.DataColumn("diagnoseStatusDecidedBy", typeof(System.String));
			
			private System.Data.DataColumn diagnoseStatusDecidedDateColumn = new System.Data.DataColumn("diagnoseStatusDecidedDate", typeof(System.DateTime));
			
			private System.Data.DataColumn noteColumn = new System.Data.DataColumn("note", typeof(System.String));
			
			private System.Data.DataColumn noteFontStrikethroughColumn = new System.Data.DataColumn("NoteFontStrikethrough", typeof(System.Boolean));
			
			public DiagnoseStatusDataTable()
        :base("diagnoseStatus"){
				Columns.Add(diagnoseIdColumn);
				Columns.Add(kontekstIdColumn);
				Columns.Add(diagnoseStatusTextColumn);
				Columns.Add(diagnoseStatusDocumentedByColumn);
				Columns.Add(diagnoseStatusDocumentedDateColumn);
				Columns.Add(diagnoseStatusDecidedByColumn);
				Columns.Add(diagnoseStatusDecidedDateColumn);
				Columns.Add(noteColumn);
				Columns.Add(noteFontStrikethroughColumn);
			}
			
			/// <summary>
			/// Only the decided date is optional; the documented date is always written.
			/// </summary>
			public void Add(int diagnoseId, int kontekstId, string diagnoseStatusText, string diagnoseStatusDocumentedBy, DateTime diagnoseStatusDocumentedDate, string diagnoseStatusDecidedBy, DateTime? diagnoseStatusDecidedDate, string note, bool noteFontStrikethrough) {
				System.Data.DataRow newRow = NewRow();
				newRow[this.diagnoseIdColumn] = diagnoseId;
				newRow[this.kontekstIdColumn] = kontekstId;
				newRow[this.diagnoseStatusTextColumn] = diagnoseStatusText;
				newRow[this.diagnoseStatusDocumentedByColumn] = diagnoseStatusDocumentedBy;
				newRow[this.diagnoseStatusDocumentedDateColumn] = diagnoseStatusDocumentedDate;
				newRow[this.diagnoseStatusDecidedByColumn] = diagnoseStatusDecidedBy;
				// A missing decided date leaves the DateTime column as DBNull rather than a
				// default date, so the report can show it blank.
				if (diagnoseStatusDecidedDate.HasValue) {
					newRow[this.diagnoseStatusDecidedDateColumn] = diagnoseStatusDecidedDate.Value;
				}
				newRow[this.noteColumn] = note;
				newRow[this.noteFontStrikethroughColumn] = noteFontStrikethrough;
				Rows.Add(newRow);
			}
			
			/// <summary>
			/// Turns a status history entry into a row keyed by the owning diagnosis's GepjId,
			/// which the item itself does not provide here.
			/// </summary>
			public void Add(int diagnoseGepjId, PrireRel.CybeTor.Journal.BM.Model.DiagnoseStatusItem diagnoseStatusItem){
				string decidedBy = "";
				DateTime? decidedDate=null;
				
				// Decided data is read only for approved entries; otherwise decidedBy stays "" and
				// decidedDate null, so Decided is never touched for unapproved items.
				if(diagnoseStatusItem.isApproved){
					decidedBy=diagnoseStatusItem.Decided.Initials;
					decidedDate=diagnoseStatusItem.Decided.Date;	
				}
				
				
        // The note strike flag is true exactly when this status entry's SKScode equals the literal
        // also used for the diagnosis's strike flag.
        Add(diagnoseGepjId,
            diagnoseStatusItem.ContextId,
            diagnoseStatusItem.Term,
            diagnoseStatusItem.Documented.Initials,
            diagnoseStatusItem.Documented.Date,
            decidedBy,
            decidedDate,
            diagnoseStatusItem.Note,
            diagnoseStatusItem.SKScode.Equals("TMTABA02"));
			}
		}

		/// <summary>
		/// Join table that lists every diagnosis / intervention / material combination to print,
		/// one row per leaf.
		/// </summary>
		public class JournalEntryDataTable : System.Data.DataTable {
			private System.Data.DataColumn diagnoseIdColumn = new System.Data.DataColumn("DiagnoseId", typeof(System.String));
			
		 	private System.Data.DataColumn interventionIdColumn = new System.Data.DataColumn("InterventionId", typeof(System.String));
			
	   	    private System.Data.DataColumn materialIdColumn = new System.Data.DataColumn("MaterialId", typeof(System.String));
			
			private System.Data.DataColumn noteColumn = new System.Data.DataColumn("Note", typeof(System.String));
			
			public JournalEntryDataTable()
        :base("journalEntry"){
				Columns.Add(diagnoseIdColumn);
				Columns.Add(interventionIdColumn);
				Columns.Add(materialIdColumn);
				Columns.Add(noteColumn);
			}
			
			/// <summary>
			/// Null intervention or material ids leave those columns DBNull, marking a diagnosis
			/// without treatment or a treatment without materials.
			/// </summary>
			public void Add(int diagnoseId, int? interventionId, int? materialId, string note) {
				System.Data.DataRow newRow = NewRow();
				newRow[this.diagnoseIdColumn] = diagnoseId;
				if (interventionId.HasValue) {
					newRow[this.interventionIdColumn] = interventionId.Value;
				}
				if (materialId.HasValue) {
					newRow[this.materialIdColumn] = materialId.Value;
				}
				newRow[this.noteColumn] = note;
				Rows.Add(newRow);
			}
		}

		/// <summary>
		/// One row per intervention line in the printout; MaterialDataTable inherits these same six
		/// columns for material rows.
		/// </summary>
		public class InterventionDataTable : System.Data.DataTable {
			private System.Data.DataColumn interventGepjIdColumn = new System.Data.DataColumn("interventGepjId", typeof(System.String));
			
		 	private System.Data.DataColumn interventBegrebColumn = new System.Data.DataColumn("interventBegreb", typeof(System.String));
			
			private System.Data.DataColumn begrebFontStrikethroughColumn = new System.Data.DataColumn("BegrebFontStrikethrough", typeof(System.Boolean));
			
	   	    private System.Data.DataColumn interventLokationColumn = new System.Data.DataColumn("interventLokation", typeof(System.String));
			
			private System.Data.DataColumn materialListColumn = new System.Data.DataColumn("materialList", typeof(System.String));
			
			private System.Data.DataColumn materialListFontStrikethroughColumn = new System.Data.DataColumn("MaterialListFontStrikethrough", typeof(System.Boolean));
			
			public InterventionDataTable()
        :base("intervention"){
				Columns.Add(interventGepjIdColumn);
				Columns.Add(interventBegrebColumn);
				Columns.Add(begrebFontStrikethroughColumn);
				Columns.Add(interventLokationColumn);
				Columns.Add(materialListColumn);
				Columns.Add(materialListFontStrikethroughColumn);
			}
			
			/// <summary>
			/// Both strike flags are separate: one for the intervention term, one for the joined
			/// material list.
			/// </summary>
			public void Add(int interventGepjId, string interventBegreb, bool begrebFontStrikethrough, string interventLokation, string materialList, bool materialListFontStrikethrough) {
				System.Data.DataRow newRow = NewRow();
				newRow[this.interventGepjIdColumn] = interventGepjId;
				newRow[this.interventBegrebColumn] = interventBegreb;
				newRow[this.begrebFontStrikethroughColumn] = begrebFontStrikethrough;
				newRow[this.interventLokationColumn] = interventLokation;
				newRow[this.materialListColumn] = materialList;
				newRow[this.materialListFontStrikethroughColumn] = materialListFontStrikethrough;
				Rows.Add(newRow);
			}

			/// <summary>
			/// Adds an intervention item to the current table. Before adding, material items are merged into 1 row, based on their last status.
			/// The material list is struck through if any of the materials is removed.
			/// The end result is one line in the Interventions part of the journal print out.
			/// There can be many such lines per Diagnosis
			/// </summary>
			/// <param name="interventionItem">The data object that is to be added</param>
			/// <param name="FDImode"><TRUE> If the journal shoul be printed with FDI tooth numbering, <FALSE> if ISO palmer number</param>
			public virtual void Add(PrireRel.CybeTor.Journal.BM.Model.InterventionItem interventionItem, bool FDImode) {
				// Example trace: materials with terms "A" and "B" where only B has the removed
				// code give materialList "A,B" and materialsTobeRemoved true; with no materials
				// the list stays "" and the flag false.
				bool interventionTobeRemoved = false;
				string materialList = "";
				bool materialsTobeRemoved = false;
				
				if (interventionItem.Status.SKScode.Equals("TMTABB02")) { // removed
					interventionTobeRemoved = true;
				}
				// The comma goes in before each term except the first, so the list never starts or
				// ends with a separator.
				foreach (PrireRel.CybeTor.Journal.BM.Model.MaterialItem materialItem in interventionItem.Materials) {
					if (materialList != "") {
						materialList += ",";
					}
					if (materialItem.Status.SKScode.Equals("TMTABB02")) { // removed
						materialsTobeRemoved = true;
					}
					materialList += materialItem.Term;
				}
				
				
				// As with diagnoses, FDImode only chooses which location text is stored.
				if (FDImode)
					Add(interventionItem.GepjId, interventionItem.Term, interventionTobeRemoved, interventionItem.Location.FDIText, materialList, materialsTobeRemoved);
				else
					Add(interventionItem.GepjId, interventionItem.Term, interventionTobeRemoved, interventionItem.Location.Text, materialList, materialsTobeRemoved);
			}
			
		}

		/// <summary>
		/// One row per intervention status history entry, with waiting-time fields and a
		/// department; MaterialStatusDataTable reuses these columns.
		/// </summary>
		public class InterventionStatusDataTable : System.Data.DataTable {
			private System.Data.DataColumn interventionIdColumn = new System.Data.DataColumn("interventionId", typeof(System.String));
			
		 	private System.Data.DataColumn kontekstIdColumn = new System.Data.DataColumn("kontekstId", typeof(System.String));
			
	   	    private System.Data.DataColumn interventionStatusTextColumn = new System.Data.DataColumn("interventionStatusText", typeof(System.String));
			
			private System.Data.DataColumn interventionStatusDocumentedByColumn = new System.Data.DataColumn("interventionStatusDocumentedBy", typeof(System.String));
			
			private System.Data.DataColumn interventionStatusDocumentedDateColumn = new System.Data.DataColumn("interventionStatusDocumentedDate", typeof(System.DateTime));
			
			private System.Data.DataColumn interventionStatusDecidedByColumn = new System.Data.DataColumn("interventionStatusDecidedBy", typeof(System.String));
			
			private System.Data.DataColumn interventionStatusDecidedDateColumn = new System.Data.DataColumn("interventionStatusDecidedDate", typeof(System.DateTime));
			
			private System.Data.DataColumn noteColumn = new System.Data.DataColumn("note", typeof(System.String));
			
			private System.Data.DataColumn noteFontStrikethroughColumn = new System.Data.DataColumn("NoteFontStrikethrough", typeof(System.Boolean));
			
			/// <summary>
			/// expectedStart and expectedDuration are String columns, so the DateTime and int
			/// passed in are stored as converted text.
			/// </summary>
			private System.Data.DataColumn expectedStartColumn = new System.Data.DataColumn("expectedStart", typeof(System.String));
			
			private System.Data.DataColumn expectedDurationColumn = new System.Data.DataColumn("expectedDuration", typeof(System.String));
			
			private System.Data.DataColumn departmentColumn = new System.Data.DataColumn("department", typeof(System.String));
			
			public InterventionStatusDataTable()
        :base("interventionStatus"){
				Columns.Add(interventionIdColumn);
				Columns.Add(kontekstIdColumn);
				Columns.Add(interventionStatusTextColumn);
				Columns.Add(interventionStatusDocumentedByColumn);
				Columns.Add(interventionStatusDocumentedDateColumn);
				Columns.Add(interventionStatusDecidedByColumn);
				Columns.Add(interventionStatusDecidedDateColumn);
				Columns.Add(noteColumn);
				Columns.Add(noteFontStrikethroughColumn);
				Columns.Add(expectedStartColumn);
				Columns.Add(expectedDurationColumn);
				Columns.Add(departmentColumn);
			}

      /// <summary>
      /// Same pattern as the diagnosis status Add, with three extra optional fields.
      /// </summary>
      public void Add(int interventionId, int kontekstId, string interventionStatusText, string interventionStatusDocumentedBy, DateTime interventionStatusDocumentedDate, string interventionStatusDecidedBy, DateTime? interventionStatusDecidedDate, string note, bool noteFontStrikethrough, DateTime? expectedStart, int? expectedDuration, string department) {
				System.Data.DataRow newRow = NewRow();
				newRow[this.interventionIdColumn] = interventionId;
				newRow[this.kontekstIdColumn] = kontekstId;
				newRow[this.interventionStatusTextColumn] = interventionStatusText;
				newRow[this.interventionStatusDocumentedByColumn] = interventionStatusDocumentedBy;
				newRow[this.interventionStatusDocumentedDateColumn] = interventionStatusDocumentedDate;
				newRow[this.interventionStatusDecidedByColumn] = interventionStatusDecidedBy;
				if (interventionStatusDecidedDate.HasValue) {
					newRow[this.interventionStatusDecidedDateColumn] = interventionStatusDecidedDate.Value;
				}
				newRow[this.noteColumn] = note;
				newRow[this.noteFontStrikethroughColumn] = noteFontStrikethrough;
				// Absent start or duration values leave their columns DBNull instead of writing
				// empty text.
				if (expectedStart.HasValue) {
					newRow[this.expectedStartColumn] = expectedStart.Value;
				}
				if (expectedDuration.HasValue) {
					newRow[this.expectedDurationColumn] = expectedDuration.Value;
				}
				newRow[this.departmentColumn] = department;
				Rows.Add(newRow);
			}
			
			/// <summary>
			/// Virtual so MaterialStatusDataTable can block this item-based overload while keeping
			/// the raw-value one.
			/// </summary>
			public virtual void Add(int interventionId, PrireRel.CybeTor.Journal.BM.Model.Status.InterventionStatusItem interventionStatusItem){
				string decidedBy = "";
				DateTime? decidedDate=null;
				
				// Unapproved entries print with an empty decided-by and a blank decided date.
				if(interventionStatusItem.isApproved){
					decidedBy=interventionStatusItem.Decided.Initials;
					decidedDate=interventionStatusItem.Decided.Date;	
				}
				DateTime? expectedStart=null;
				
				// ExpectedStart and ExpectedDuration are nullable; they are unwrapped only when
				// set, so a null stays null all the way to the row.
				if(interventionStatusItem.ExpectedStart!=null){
					expectedStart=interventionStatusItem.ExpectedStart.Value;
				}
				
				int? expectedDuration=null;
				if(interventionStatusItem.ExpectedDuration!=null){
					expectedDuration=interventionStatusItem.ExpectedDuration.Value;
				}
				
				// Resolves the department code to a short name through the clinic data manager; a
				// null code or unknown department gives null.
				string department = GetDepartmentName(interventionStatusItem.Department);
				
				// The strike flag for the note is computed from this status entry's own SKScode,
				// independently of the intervention's current status.
				this.Add(interventionId, 
				         interventionStatusItem.ContextId, 
				         interventionStatusItem.Term, 
				         interventionStatusItem.Documented.Initials, 
				         interventionStatusItem.Documented.Date, 
				         decidedBy, 
				         decidedDate, 
				         interventionStatusItem.Note, 
				         interventionStatusItem.SKScode.Equals("TMTABB02"), //if the SKScode equals the removed code, that means that the intervention has been approved to be removed
                 expectedStart,
				         expectedDuration,
				         department);
				
			}
		}

		/// <summary>
		/// Single-column table naming the user who prints; Fill adds the framework's current user
		/// name.
		/// </summary>
		public class CurrentUserDataTable : System.Data.DataTable {

			private System.Data.DataColumn currentUserColumn = new System.Data.DataColumn("currentUser", typeof(System.String));
			
			public CurrentUserDataTable()
        :base("currentUser"){
				Columns.Add(this.currentUserColumn);
			}
			
			public void Add(string currentUser) {
				System.Data.DataRow newRow = NewRow();
				newRow[this.currentUserColumn]= currentUser;
				Rows.Add(newRow);
			}
			
		}		
		
		/// <summary>
		/// The DataTable for material data
		public class MaterialDataTable : InterventionDataTable {
			/// <summary>
			/// The default constructor
			public MaterialDataTable() {
				// The base constructor named the table "intervention"; renaming it is needed
				// because the DataSet already holds an InterventionDataTable under that name and
				// table names must be unique.
				this.TableName = "materials";
			}

			public override void Add(PrireRel.CybeTor.Journal.BM.Model.InterventionItem interventionItem, bool FDImode) {
				// The intervention-item overload would merge a material list into a row, which
				// makes no sense for material rows, so it is blocked and the MaterialItem overload
				// must be used.
				throw new NotSupportedException("use base class instead!");
				
			}

			/// <summary>
			/// Adds a new entry to the current tebale
			/// </summary>
			/// <param name="materialItem">The data to add</param>
			/// <param name="FDImode"><TRUE> if to print as FDI tooth numbering, <FALSE> if ISO palmer code</param>
			public void Add(PrireRel.CybeTor.Journal.BM.Model.MaterialItem materialItem, bool FDImode) {
				// Each material becomes its own row in the inherited intervention columns, with
				// its term in the term column and its own removed flag.
				bool toBeRemoved = false;
				if (materialItem.Status.SKScode.Equals("TMTABB02")) { // removed
					toBeRemoved = true;
				}
				
				// The material-list column is set to "" with a false flag, since a material row
				// has no sub-list.
				if (FDImode)
					Add(materialItem.GepjId, materialItem.Term, toBeRemoved, materialItem.Location.FDIText, "", false);
				else
					Add(materialItem.GepjId, materialItem.Term, toBeRemoved, materialItem.Location.Text, "", false);
			}

		}

		/// <summary>
		/// Status history table for materials, reusing the intervention status columns under its
		/// own name.
		/// </summary>
		public class MaterialStatusDataTable : InterventionStatusDataTable {

			public MaterialStatusDataTable() {
				// Renamed for the same uniqueness reason as MaterialDataTable.
				this.TableName = "materialStatus";
			}

			public override void Add(int interventionId, PrireRel.CybeTor.Journal.BM.Model.Status.InterventionStatusItem interventionStatusItem) {
				// Blocks the inherited intervention-status overload so material statuses go
				// through the MaterialStatusItem overload below.
				throw new NotSupportedException("use base class instead!");
				
			}

			/// <summary>
			/// Mirrors InterventionStatusDataTable's item overload, keyed by the material's GepjId
			/// instead of an intervention's.
			/// </summary>
			public void Add(int materialId, PrireRel.CybeTor.Journal.BM.Model.MaterialStatusItem materialStatusItem){
				string decidedBy = "";
				DateTime? decidedDate=null;
				
				if(materialStatusItem.isApproved){
					decidedBy=materialStatusItem.Decided.Initials;
					decidedDate=materialStatusItem.Decided.Date;	
				}
				DateTime? expectedStart=null;
				
				if(materialStatusItem.ExpectedStart!=null){
					expectedStart=materialStatusItem.ExpectedStart.Value;
				}
				
				int? expectedDuration=null;
				if(materialStatusItem.ExpectedDuration!=null){
					expectedDuration=materialStatusItem.ExpectedDuration.Value;
				}
				
				// Same department lookup as for interventions; a null or unknown code yields null.
				string department=GetDepartmentName(materialStatusItem.Department);
				
        // Calls the inherited raw-value overload, which is not overridden, so the row lands in
        // this materialStatus table.
        this.Add(materialId, 
         materialStatusItem.ContextId, 
         materialStatusItem.Term, 
         materialStatusItem.Documented.Initials, 
         materialStatusItem.Documented.Date, 
         decidedBy, 
         decidedDate, 
         materialStatusItem.Note, 
         materialStatusItem.SKScode.Equals("TMTABB02"), //if the SKScode equals the removed code, that means that the material has been approved to be removed
         expectedStart, 
         expectedDuration, 
				 department);
				
			}
		}
		
		#endregion Data types

  /// <summary>
  /// Table objects are created by field initializers, before the constructor body adds them to
  /// Tables.
  /// </summary>
  public ClinicDataTable Clinics = new ClinicDataTable();
  public PatientDataTable Patients = new PatientDataTable();
  public CurrentUserDataTable CurrentUsers = new CurrentUserDataTable();
  public DiagnoseDataTable Diagnosis = new DiagnoseDataTable();
  public DiagnoseStatusDataTable DiagnoseStatus = new DiagnoseStatusDataTable();
  public InterventionDataTable Interventions = new InterventionDataTable();
  public InterventionStatusDataTable InterventionStatus = new InterventionStatusDataTable();
  public MaterialDataTable Materials = new MaterialDataTable();
  public MaterialStatusDataTable MaterialStatus = new MaterialStatusDataTable();
  public JournalEntryDataTable JournalEntries = new JournalEntryDataTable();

		/// <summary>
		/// The base constructor argument becomes the DataSetName. All ten tables are registered,
		/// then sample rows are written so the report has data before Fill is called.
		/// </summary>
		public JournalDataSet() : base("PatientJournalDataSet") {
			//add all tables
			this.Tables.Add(this.Clinics);
			this.Tables.Add(this.Patients);
			this.Tables.Add(this.Diagnosis);
			this.Tables.Add(this.DiagnoseStatus);
			this.Tables.Add(this.Interventions);
			this.Tables.Add(this.InterventionStatus);
			this.Tables.Add(this.Materials);
			this.Tables.Add(this.MaterialStatus);
			this.Tables.Add(this.JournalEntries);
			this.Tables.Add(this.CurrentUsers);
			
			// TESTCODE
			this.Clinics.Add("Bide Klinikken");
			// Sample heading rows: one clinic, one current user and one patient, with placeholder
			// values.
			this.CurrentUsers.Add("Admin Jensen");
			this.Patients.Add("0101901234", "Mia", "Mund");
			
			// The sample timestamp advances by five minutes between steps, so status rows carry
			// increasing documented dates.
			DateTime start = System.DateTime.Now;
			//
			// 1s Diagnose uden behandling uden status note
			//

			this.Diagnosis.Add(1001, "1+", "Diagnose 1 uden behandling uden status note", false);
			
			// Fill DiagnoseStatus Table
			this.DiagnoseStatus.Add(1001, 0, "Diagnose Påbegyndt", "ADM1", start, "ADM1", start, "", false);
			// 
			start = start.AddMinutes(5);
			// Fill Intervention Table
			this.Interventions.Add(2001, "Intervention 1", false, "4+", "", false);
			
			// Fill Intervention Status Table
			this.InterventionStatus.Add(2001, 4001, "Behandling Påbegyndt", "ADM1", start, "ADM1", System.DateTime.Now, "Intervention Status Note 1", false, start, 50, "Department1");
			// 
			start = start.AddMinutes(5);
			// Fill Journal Entry Table
			this.JournalEntries.Add(1001, null, null, "");

			//
			// 2ns Diagnose med behandling med status note2
			//
			
			// Fill Diagnose Table
			this.Diagnosis.Add(1002, "2+", "Diagnose 2 med behandling med status note2", false);
			
			// Fill DiagnoseStatus Table
			this.DiagnoseStatus.Add(1002, 0, "Diagnose Påbegyndt", "ADM1", start, "ADM1", start, "Diagnose Status Note 2A", false);
			// 
			start = start.AddMinutes(5);
			//
			this.DiagnoseStatus.Add(1002, 0, "Diagnose Påbegyndt", "ADM1", start, "ADM1", start, "Diagnose Status Note 2B", false);
			
			// Fill Intervention Table
			this.Interventions.Add(2002, "Behandling 2 uden materialer med status note", false, "2+", "", false);
			// 
			start = start.AddMinutes(5);
			
			// Fill Intervention Status Table
			this.InterventionStatus.Add(2002, 0, "Behandling Påbegyndt", "ADM1", start, "ADM1", start, "Behandlings Status Note 2", false, start, 50, "Department2");
			// 
			start = start.AddMinutes(5);
			// Fill Journal Entry Table
			this.JournalEntries.Add(1002, 2002, null, "");

			//
			// 3de Diagnose med behandling med status noter
			//
			
			// Fill Diagnose Table
			this.Diagnosis.Add(1003, "3+", "Diagnose 3 med behandling med status noter", true);
			
			// Fill DiagnoseStatus Table
			this.DiagnoseStatus.Add(1003, 0, "Diagnose Fejlmeldt", "ADM1", start, "ADM1", start, "Diagnose Status Note 3", true);
			
			// Fill Intervention Table
			this.Interventions.Add(2003, "Behandling 3 med status note med materialer med status noter", true, "3+", "", false);
			// 
			start = start.AddMinutes(5);
			
			// Fill Intervention Status Table
			this.InterventionStatus.Add(2003, 0, "Behandling Fejlmeldt", "ADM1", start, "ADM1", start, "Behandlings Status Note 3", true, start, 50, "Department3");
			// 
			start = start.AddMinutes(5);
			// Fill Material Table
			this.Materials.Add(5003, "Materiale 3 med status noter", true, "3+", null, false);
			// Fill MaterialStatus Table
			this.MaterialStatus.Add(5003, 0, "Materiale Påbegyndt", "ADM1", start, "ADM1", start, "Material 3 Status Note A", false, start, 50, "Department3");
			// 
			start = start.AddMinutes(5);
			// A second status row for the same material id, this time with its note struck
			// through, shows how several history entries print under one material.
			this.MaterialStatus.Add(5003, 0, "Materiale Fejlmeldt", "ADM1", start, "ADM1", start, "Material 3 Status Note B", true, start, 50, "Department3");
			// 
			start = start.AddMinutes(5);
			
			// Fill Journal Entry Table
			this.JournalEntries.Add(1003, 2003, 5003, "");

			//
			// Material 4
			//
			// Fill Material Table
			this.Materials.Add(5004, "Materiale 4 med status note", false, "3+", null, false);
			// Fill MaterialStatus Table
			this.MaterialStatus.Add(5004, 0, "Materiale Påbegyndt", "ADM1", start, "ADM1", start, "Material 4 Status Note", false, start, 50, "Department3");
			// 
			start = start.AddMinutes(5);
			
			
			// Fill Journal Entry Table
			this.JournalEntries.Add(1003, 2003, 5004, "");

			//
			// Material 5
			//
			// Fill Material Table
			this.Materials.Add(5005, "Materiale 5 med status note", false, "3+", null, false);
			// Fill MaterialStatus Table
			this.MaterialStatus.Add(5005, 0, "Materiale Påbegyndt", "ADM1", start, "ADM1", start, "Material 5 Status Note", false, start, 50, "Department3");
			
			// Fill Journal Entry Table
			this.JournalEntries.Add(1003, 2003, 5005, "");
			
		}
    /// <summary>
    /// Loads all journal data for one patient. FDImode picks the tooth-numbering text for
    /// locations, and filterClass decides which diagnoses and interventions are printed.
    /// </summary>
    public void Fill(PrireRel.Interfaces.IPatient myPatient, bool FDImode, PrireRel.CybeTor.Journal.BM.IJournalItemFilter filterClass) {
			// DataSet.Clear removes all rows from every table, including the constructor's sample
			// rows and any earlier Fill, while keeping the schema.
			this.Clear(); 	// Clear all previous data
			
			PrireRel.CybeTor.Journal.BM.IJournalItemFilter filter = filterClass; //IJournalItemFilter is used to exclude statuses from journalprinting
			
			// The heading tables each get exactly one row per Fill.
			this.CurrentUsers.Add(PrireRel.Framework.Statics.CurrentUser.Name);
			this.Patients.Add(myPatient.PersonCpr, myPatient.PersonFirstName, myPatient.PersonLastName);
			
			// The patient's ClinicId goes through the same lookup as status departments, so the
			// clinic heading is that department's short name or null.
			string departmentName = GetDepartmentName(myPatient.ClinicId);
			
			this.Clinics.Add(departmentName);
      // The business manager supplies the Diagnoses and Interventions collections that every pass
      // below walks.
      var continuationBusinessManager = PrireRel.CybeTor.Journal.BM.BusinessManagers.continuationBusinessManager(myPatient);

			// Fill Diagnose tabel
			foreach (PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem diagnoseItem in continuationBusinessManager.Diagnoses) {
				// Each table is filled in its own pass over the same collection, and every pass
				// repeats the filter check so only included items reach any table.
				if (filter.IsIncluded(diagnoseItem))
					this.Diagnosis.Add(diagnoseItem, FDImode);
			}
			// Fill DiagnoseStatus table from diagnosis
			foreach (PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem diagnoseItem in continuationBusinessManager.Diagnoses) {
				if (filter.IsIncluded(diagnoseItem)){
					// All status history entries of an included diagnosis are added, each keyed by
					// the diagnosis's GepjId.
					foreach (PrireRel.CybeTor.Journal.BM.Model.DiagnoseStatusItem diagnoseStatusItem in diagnoseItem.statusHistory) {
						this.DiagnoseStatus.Add(diagnoseItem.GepjId, diagnoseStatusItem);
					}
				}
			}
			
			// Fill Intervention tabel from diagnosis
			foreach (PrireRel.CybeTor.Journal.BM.Model.InterventionItem interventionItem in continuationBusinessManager.Interventions) {
				// Interventions are read from the manager's own Interventions list, not from each
				// diagnosis, and filtered on their own.
				if (filter.IsIncluded(interventionItem))
					this.Interventions.Add(interventionItem, FDImode);
			}
			
			// Fill InterventionStatus table from diagnosis
			// Details behandlingStatus: Ventetid + behandlingStatus note
			foreach (PrireRel.CybeTor.Journal.BM.Model.InterventionItem interventionItem in continuationBusinessManager.Interventions) {
				if (filter.IsIncluded(interventionItem)){
					foreach (PrireRel.CybeTor.Journal.BM.Model.Status.InterventionStatusItem interventionStatusItem in interventionItem.statusHistory) {
						this.InterventionStatus.Add(interventionItem.GepjId, interventionStatusItem);
					}
				}
			}
			
			// Fill Material tabel from Intervention
			foreach (PrireRel.CybeTor.Journal.BM.Model.InterventionItem interventionItem in continuationBusinessManager.Interventions) {
				// Material rows are added only for materials of included interventions; materials
				// have no filter check of their own.
				if (filter.IsIncluded(interventionItem))
					foreach (PrireRel.CybeTor.Journal.BM.Model.MaterialItem materialItem in interventionItem.Materials) {
						this.Materials.Add(materialItem, FDImode);
					}
			}
			// Fill MaterialStatus table from  intervention
			foreach (PrireRel.CybeTor.Journal.BM.Model.InterventionItem interventionItem in continuationBusinessManager.Interventions) {
				if (filter.IsIncluded(interventionItem)){
					// Three nested levels: included intervention, each of its materials, each
					// status entry of that material.
					foreach (PrireRel.CybeTor.Journal.BM.Model.MaterialItem materialItem in interventionItem.Materials) {
						foreach (PrireRel.CybeTor.Journal.BM.Model.MaterialStatusItem materialStatusItem in materialItem.statusHistory) {
							this.MaterialStatus.Add(materialItem.GepjId, materialStatusItem);
						}
					}
				}
			}
			
			// Fill Journal Entry Table
			foreach (PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem diagnoseItem in continuationBusinessManager.Diagnoses) {
				// Only the diagnosis is filtered in this pass; its Interventions and their
				// Materials are taken as they are, and every row carries the diagnosis's current
				// status note. Example: a diagnosis with two interventions, one holding three
				// materials and one with none, yields 3 + 1 = 4 entry rows.
				if (filter.IsIncluded(diagnoseItem))
					if (diagnoseItem.Interventions.Count == 0) { // Ingen Behandling
						this.JournalEntries.Add(diagnoseItem.GepjId, null, null, diagnoseItem.Status.Note);
					} else { // Behandling
					foreach (PrireRel.CybeTor.Journal.BM.Model.InterventionItem interventionItem in diagnoseItem.Interventions) {
						// An intervention with no materials still gets one row, with a null
						// material id.
						if (interventionItem.Materials.Count == 0) {// Ingen material
							this.JournalEntries.Add(diagnoseItem.GepjId, interventionItem.GepjId, null, diagnoseItem.Status.Note);
						} else{// med material
							foreach (PrireRel.CybeTor.Journal.BM.Model.MaterialItem materialItem in interventionItem.Materials) {
								this.JournalEntries.Add(diagnoseItem.GepjId, interventionItem.GepjId, materialItem.GepjId, diagnoseItem.Status.Note);
							}
						}
					}
				}
			}
		}
    
		/// <summary>
		/// Maps a nullable department code to the department's ShortName. A null code returns null
		/// without a lookup; otherwise the code is looked up by its decimal text, e.g. 12 as "12".
		/// </summary>
		private static string GetDepartmentName(int? deptCode){
			if (deptCode!=null) {
				// The result is cast to ClinicObject; a lookup that returns null gives a null name
				// instead of an exception.
				Clinic.DL.ClinicObject department = (Clinic.DL.ClinicObject)(PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager).GetObjectByID(deptCode.Value.ToString());
				return (department!=null) ? department.ShortName : null;
			}
			return null;
		}
	}
	#endregion Filling JournalDataset
}
