/*
 * Builds a four-table invoice DataSet (Patient, Invoice, InvoiceItem, Clinic) and fills it for one
 * invoice. CreateDataSet defines the tables, keys and relations. CreateAndPopulateDataSet calls
 * CreateDataSet, loads the patient, clinic and dentist through DataManagerFactory, and writes one
 * patient row, one clinic row and one invoice row. It then adds one item row per bill item and
 * totals three item columns into Sum1 to Sum3. Because the relations create foreign-key
 * constraints, parent rows must be added before the rows that point to them.
 */
namespace PrireRel.CybeTor.Printing
{
    public class PRIDANIAInvoiceDataSetGenerator
    {
        /// <summary>
        /// Create an invoice dataset
        /// </summary>
        /// <returns></returns>
        public static System.Data.DataSet CreateDataSet()
        {
            // The schema is rebuilt on each call, so every caller gets its own empty DataSet.
            System.Data.DataSet invoiceDataSetVar = new System.Data.DataSet("InvoiceDataSet");
            System.Data.DataTable invoiceTable = new System.Data.DataTable("Invoice");
            // setPrimaryKey adds InvoiceId first, so it is column 0, and as a primary key column
            // it does not accept null.
            invoiceTable = DataSetGeneratorHelper.setPrimaryKey(invoiceTable, "InvoiceId", typeof(int));
            invoiceTable.Columns.Add("ProposalNumber", typeof(string));
            invoiceTable.Columns.Add("InvoiceNumber", typeof(string));
            invoiceTable.Columns.Add("LabelInvoiceProposalNumber", typeof(string));
            invoiceTable.Columns.Add("LabelInvoiceProposalDate", typeof(string));
            invoiceTable.Columns.Add("InvoiceOrProporsalNumber", typeof(string));
            invoiceTable.Columns.Add("LabelDyn1", typeof(string));
            invoiceTable.Columns.Add("LabelDyn2", typeof(string));
            invoiceTable.Columns.Add("LabelDyn3", typeof(string));
            invoiceTable.Columns.Add("LabelDyn4", typeof(string));
            invoiceTable.Columns.Add("LabelDyn5", typeof(string));
            invoiceTable.Columns.Add("LabelVal1", typeof(string));
            invoiceTable.Columns.Add("LabelVal2", typeof(string));
            invoiceTable.Columns.Add("LabelVal3", typeof(string));
            invoiceTable.Columns.Add("LabelVal4", typeof(string));
            invoiceTable.Columns.Add("LabelVal5", typeof(string));
            invoiceTable.Columns.Add("LabelVal6", typeof(string));
            invoiceTable.Columns.Add("LabelVal7", typeof(string));
            invoiceTable.Columns.Add("LabelVal8", typeof(string));
            invoiceTable.Columns.Add("CreatedDate", typeof(System.DateTime));
            invoiceTable.Columns.Add("ElderCarePlan", typeof(string));
            invoiceTable.Columns.Add("HealthInsPerc", typeof(double));
            invoiceTable.Columns.Add("DanmarkGrp", typeof(string));
            invoiceTable.Columns.Add("InvoiceNumLab", typeof(string));
            invoiceTable.Columns.Add("LastRDU", typeof(string));
            invoiceTable.Columns.Add("TreatmentStart", typeof(string));
            invoiceTable.Columns.Add("TreatmentEnd", typeof(string));
            invoiceTable.Columns.Add("TreatmentProviderId", typeof(string));
            invoiceTable.Columns.Add("Statistic", typeof(string));
            invoiceTable.Columns.Add("Sum1", typeof(string));
            invoiceTable.Columns.Add("Sum2", typeof(string));
            invoiceTable.Columns.Add("Sum3", typeof(string));
            invoiceTable.Columns.Add("PatientId", typeof(int));
            invoiceTable.Columns.Add("ClinicId", typeof(int));
            invoiceTable.Columns.Add("PtUdlagt", typeof(double));
            invoiceTable.Columns.Add("InvoiceRate", typeof(string));
            System.Data.DataTable invoiceItemTable = new System.Data.DataTable("InvoiceItem");
            // Column order is relied on below: ItemId 0, ProductId 1, Amount 2, Description 3,
            // ToothLocation 4, CalcGrantFromTCard 5, LabExpenses 6, PublicInsShare 7, DanmarkShare
            // 8, InvoiceId 9. Inserting or moving a column here shifts the indexes read by the
            // summing loop in CreateAndPopulateDataSet.
            invoiceItemTable = DataSetGeneratorHelper.setPrimaryKey(invoiceItemTable, "ItemId", typeof(int));
            invoiceItemTable.Columns.Add("ProductId", typeof(int));
            invoiceItemTable.Columns.Add("Amount", typeof(int));
            invoiceItemTable.Columns.Add("Description", typeof(string));
            invoiceItemTable.Columns.Add("ToothLocation", typeof(string));
            invoiceItemTable.Columns.Add("CalcGrantFromTCard", typeof(string));
            invoiceItemTable.Columns.Add("LabExpenses", typeof(string));
            invoiceItemTable.Columns.Add("PublicInsShare", typeof(double));
            invoiceItemTable.Columns.Add("DanmarkShare", typeof(double));
            invoiceItemTable.Columns.Add("InvoiceId", typeof(int));
            System.Data.DataTable clinicTable = new System.Data.DataTable("Clinic");
            clinicTable = DataSetGeneratorHelper.setPrimaryKey(clinicTable, "ClinicId", typeof(int));
            clinicTable.Columns.Add("Name", typeof(string));
            clinicTable.Columns.Add("StreetAddress", typeof(string));
            clinicTable.Columns.Add("ClinicPost", typeof(string));
            clinicTable.Columns.Add("PhoneNumber", typeof(string));
            clinicTable.Columns.Add("Email", typeof(string));
            System.Data.DataTable patientTable = new System.Data.DataTable("Patient");
            patientTable = DataSetGeneratorHelper.setPrimaryKey(patientTable, "EntityId", typeof(int));
            patientTable.Columns.Add("CPR", typeof(string));
            patientTable.Columns.Add("FullName", typeof(string));
            patientTable.Columns.Add("PatientPost", typeof(string));
            patientTable.Columns.Add("PersonAddress", typeof(string));
            // All four tables must be in the DataSet before any relation is added, because a
            // DataRelation needs the tables of both its columns in the same DataSet.
            invoiceDataSetVar.Tables.Add(patientTable);
            invoiceDataSetVar.Tables.Add(invoiceTable);
            invoiceDataSetVar.Tables.Add(invoiceItemTable);
            invoiceDataSetVar.Tables.Add(clinicTable);

            // With these constraints, an Invoice row needs a Patient row whose EntityId equals its
            // PatientId and a Clinic row with its ClinicId. An InvoiceItem row needs an Invoice
            // row with its InvoiceId.
            invoiceDataSetVar = DataSetGeneratorHelper.addRelation(invoiceDataSetVar, "Patient", "EntityId", "Invoice", "PatientId");
            invoiceDataSetVar = DataSetGeneratorHelper.addRelation(invoiceDataSetVar, "Clinic", "ClinicId", "Invoice", "ClinicId");
            invoiceDataSetVar = DataSetGeneratorHelper.addRelation(invoiceDataSetVar, "Invoice", "InvoiceId", "InvoiceItem", "InvoiceId");
            return invoiceDataSetVar;
        }

        /// <summary>
        /// Create and populate the dataset
        /// </summary>
        /// <param name="InvoiceObj"></param>
        /// <param name="valArr"></param>
        /// <param name="WithoutGrant"></param>
        /// <returns></returns>
        public static System.Data.DataSet CreateAndPopulateDataSet(PrireRel.CybeTor.Invoice.DL.InvoiceObject InvoiceObj, double[] valArr, bool WithoutGrant)
        {
            // valArr is read by position and must hold at least eight values; a shorter array
            // throws IndexOutOfRangeException here.
            double publicHealthSum = valArr[0];
            double danmarkSum = valArr[1];
            double balance = valArr[2];
            double danmarkShareSum = valArr[3];
            double publicHealthDanmarkShareSum = valArr[4];
            double minBalance = valArr[5];
            double minBalancePercent = valArr[6];
            double patientShareSum = valArr[7];

            // Starts from a fresh schema, and the tables are then fetched back by name.
            System.Data.DataSet dataSetVar = PRIDANIAInvoiceDataSetGenerator.CreateDataSet();
            System.Data.DataTable patientTable = dataSetVar.Tables[dataSetVar.Tables.IndexOf("Patient")];
            System.Data.DataTable invoiceItemTable = dataSetVar.Tables[dataSetVar.Tables.IndexOf("InvoiceItem")];
            System.Data.DataTable invoiceTable = dataSetVar.Tables[dataSetVar.Tables.IndexOf("Invoice")];
            System.Data.DataTable clinicTable = dataSetVar.Tables[dataSetVar.Tables.IndexOf("Clinic")];
            PrireRel.CybeTor.Patient.DL.PatientDataManager patientDataManager = PrireRel.CybeTor.Data.DataManagerFactory.PatientDataManager;
            // Both lookups pass the id as a string. A result that is null or of another type
            // leaves the object null, and its row keeps null cells.
            PrireRel.CybeTor.Patient.DL.PatientObject patientObj = patientDataManager.GetObjectByID(InvoiceObj.PatientId.ToString()) as PrireRel.CybeTor.Patient.DL.PatientObject;
            PrireRel.CybeTor.Clinic.DL.ClinicDataManager clinicDataManager = PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager;
            PrireRel.CybeTor.Clinic.DL.ClinicObject ClinicObj = clinicDataManager.GetObjectByID(InvoiceObj.ClinicId.ToString()) as PrireRel.CybeTor.Clinic.DL.ClinicObject;
            
            System.Data.DataRow patientRow = patientTable.NewRow();
            System.Data.DataRow invoiceRow = invoiceTable.NewRow();
            System.Data.DataRow clinicRow = clinicTable.NewRow();

            if (patientObj != null)
            {
                patientRow["FullName"] = patientObj.FullName;
                patientRow["PersonAddress"] = patientObj.PersonAddress;
                patientRow["PatientPost"] = patientObj.PersonZip + " " + patientObj.City1;
                patientRow["CPR"] = patientObj.Cpr;
                patientRow["EntityId"] = patientObj.EntityId;
            }

            if (ClinicObj != null)
            {
                clinicRow["Name"] = ClinicObj.Name;
                clinicRow["StreetAddress"] = ClinicObj.StreetAddress;
                clinicRow["ClinicPost"] = ClinicObj.Zip + " " + ClinicObj.City;
                clinicRow["PhoneNumber"] = ClinicObj.PhoneNumber;
                clinicRow["Email"] = ClinicObj.Email;
                clinicRow["ClinicId"] = ClinicObj.ClinicId;
            }

            // Clinic and patient rows go in before the invoice row so that the foreign keys on
            // Invoice find their parents. If a lookup gave null, that row's key is still null and
            // adding it fails, since a primary key column rejects null.
            clinicTable.Rows.Add(clinicRow);
            patientTable.Rows.Add(patientRow);

            if (InvoiceObj != null)
            {
                invoiceRow["InvoiceId"] = InvoiceObj.InvoiceId;
                invoiceRow["PatientId"] = InvoiceObj.PatientId;
                // ClinicId is nullable and must have a value here; .Value on an empty one throws.
                invoiceRow["ClinicId"] = InvoiceObj.ClinicId.Value;

                // Status 100 or 200 gets the proposal labels and ProposalNumber. Any other status
                // gets the invoice labels and InvoiceNumber.
                if (InvoiceObj.InvoiceStatus == 100
                    || InvoiceObj.InvoiceStatus == 200)
                {
                    invoiceRow["LabelInvoiceProposalNumber"] = "Tilbudsnummer";
                    invoiceRow["LabelInvoiceProposalDate"] = "Tilbudsdato";
                    invoiceRow["InvoiceOrProporsalNumber"] = InvoiceObj.ProposalNumber;
                }
                else
                {
                    invoiceRow["LabelInvoiceProposalNumber"] = "Fakturanummer";
                    invoiceRow["LabelInvoiceProposalDate"] = "Fakturadato";
                    invoiceRow["InvoiceOrProporsalNumber"] = InvoiceObj.InvoiceNumber;
                }

                // A null ElderCarePlan is not equal to "", so it takes this branch. It matches
                // neither "1" nor "2"/"3", so it ends in the inner else.
                if (InvoiceObj.ElderCarePlan != "")
                {
                    // Plan "1" also falls through to the else below, so it blanks LabelDyn3,
                    // LabelVal5, LabelDyn4, LabelDyn5, LabelVal1 and LabelVal4. LabelVal1 and
                    // LabelVal5 are set again further down.
                    if (InvoiceObj.ElderCarePlan == "1")
                    {
                        invoiceRow["LabelDyn3"] = "";
                        invoiceRow["LabelVal5"] = "";
                    }
                    if (InvoiceObj.ElderCarePlan == "2" || InvoiceObj.ElderCarePlan == "3")
                    {
                        // Example: publicHealthSum 100, danmarkShareSum 20 and
                        // publicHealthDanmarkShareSum 5 give 125, formatted as 125.00 with the
                        // decimal separator of the current culture.
                        invoiceRow["LabelVal4"] = (publicHealthSum + danmarkShareSum + publicHealthDanmarkShareSum).ToString("0.00");
                    }
                    else
                    {
                        invoiceRow["LabelDyn4"] = "";
                        invoiceRow["LabelDyn5"] = "";
                        invoiceRow["LabelVal1"] = "";
                        invoiceRow["LabelVal4"] = "";
                    }
                }
                else
                {
                    // With no plan, these LabelDyn fields stay blank, while LabelVal1 and
                    // LabelVal2 are replaced by the unconditional assignments further down.
                    invoiceRow["LabelDyn1"] = "";
                    invoiceRow["LabelDyn2"] = "";
                    invoiceRow["LabelVal1"] = "";
                    invoiceRow["LabelVal2"] = "";
                    invoiceRow["LabelDyn3"] = "";
                    invoiceRow["LabelDyn5"] = "";
                }

                // The column is DateTime, so the short date string is converted back when stored
                // and the time of day is not kept.
                invoiceRow["CreatedDate"] = InvoiceObj.CreatedDate.ToShortDateString();
                invoiceRow["ElderCarePlan"] = InvoiceObj.ElderCarePlan;
                // HealthInsPerc must have a value; .Value on an empty nullable throws.
                invoiceRow["HealthInsPerc"] = InvoiceObj.HealthInsPerc.Value;
                // WithoutGrant forces PtUdlagt to 0. Otherwise CurrentBalance is copied, and it
                // must have a value.
                if (WithoutGrant)
                {
                    invoiceRow["PtUdlagt"] = (float)0;
                }
                else
                {
                    invoiceRow["PtUdlagt"] = InvoiceObj.CurrentBalance.Value;
                }
                
                // A null DanmarkGrp is stored as an empty string.
                invoiceRow["DanmarkGrp"] = InvoiceObj.DanmarkGrp ?? "";
                invoiceRow["InvoiceNumLab"] = InvoiceObj.InvoiceNumLab;
                // The optional dates are written only when present; otherwise these cells stay
                // null.
                if (InvoiceObj.LastRDU != null)
                {
                    invoiceRow["LastRDU"] = ((System.DateTime)InvoiceObj.LastRDU).ToShortDateString();
                }
                if (InvoiceObj.TreatmentStart != null)
                {
                    invoiceRow["TreatmentStart"] = ((System.DateTime)InvoiceObj.TreatmentStart).ToShortDateString();
                }
                if (InvoiceObj.TreatmentEnd != null)
                {
                    invoiceRow["TreatmentEnd"] = ((System.DateTime)InvoiceObj.TreatmentEnd).ToShortDateString();
                }
                if (InvoiceObj.TreatmentProviderId != null)
                {
                    // The lookup result is cast and dereferenced without a null check. A null
                    // result throws NullReferenceException, and an object of another type throws
                    // InvalidCastException.
                    invoiceRow["TreatmentProviderId"] = ((PrireRel.CybeTor.Dentist.DL.DentistObject)PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.GetObjectByID(InvoiceObj.TreatmentProviderId.ToString())).Name;
                }
                // A null Rate is treated like false and gives "Nej".
                if (InvoiceObj.Rate != null && (bool)InvoiceObj.Rate)
                {
                    invoiceRow["InvoiceRate"] = "Ja";
                }
                else
                {
                    invoiceRow["InvoiceRate"] = "Nej";
                }
                invoiceRow["Statistic"] = InvoiceObj.Statistic;
                // These assignments run for every plan and replace any blanks set above for
                // LabelVal1, LabelVal2 and LabelVal5. LabelVal4 keeps its earlier value, or stays
                // null when no plan set it.
                invoiceRow["LabelVal1"] = publicHealthSum.ToString("0.00");
                invoiceRow["LabelVal2"] = danmarkSum.ToString("0.00");
                invoiceRow["LabelVal3"] = balance.ToString("0.00");
                invoiceRow["LabelVal5"] = (danmarkShareSum + publicHealthDanmarkShareSum).ToString("0.00");
                invoiceRow["LabelVal6"] = minBalance.ToString("0.00");
                invoiceRow["LabelVal7"] = minBalancePercent.ToString("0.00");
                invoiceRow["LabelVal8"] = patientShareSum.ToString("0.00");

                // The invoice row is added before its items so the InvoiceItem foreign key finds
                // it.
                invoiceTable.Rows.Add(invoiceRow);
                if (InvoiceObj.BillItems != null)
                {
                    foreach(var ivItemObj in InvoiceObj.BillItems)
                    {
                        // Each bill item must be an InvoiceItemObject or the cast throws; the
                        // container supplies the values copied below.
                        var item = PrireRel.CybeTor.Invoice.InvoiceHelper.CreateInvoiceItemContainer((PrireRel.CybeTor.Invoice.DL.InvoiceItemObject)ivItemObj, InvoiceObj);
                        System.Data.DataRow invoiceItemRow = invoiceItemTable.NewRow();
                        invoiceItemRow["ItemId"] = item.invoiceItemId;
                        invoiceItemRow["ProductId"] = item.productCode;
                        invoiceItemRow["Amount"] = item.quantity;
                        invoiceItemRow["Description"] = item.description;
                        invoiceItemRow["ToothLocation"] = item.toothLocation;
                        invoiceItemRow["CalcGrantFromTCard"] = item.predictedSubsidy;
                        invoiceItemRow["LabExpenses"] = item.patientShare;
                        invoiceItemRow["PublicInsShare"] = item.publicHealthInsuranceShare;
                        invoiceItemRow["DanmarkShare"] = item.subsidyFromDanmark;
                        // item.invoiceId must equal this invoice's InvoiceId, and
                        // item.invoiceItemId must be unique and non-null, or Rows.Add throws.
                        invoiceItemRow["InvoiceId"] = item.invoiceId;
                        invoiceItemTable.Rows.Add(invoiceItemRow);
                    }
                }
            }
            double tempPublicHealthSum = 0;
            double tempDanmarkSum = 0;
            double tempPatientSum = 0;
            // Totals are read by column index: 6 is LabExpenses, 7 is PublicInsShare and 8 is
            // DanmarkShare. Example: two items with LabExpenses "10" and "", PublicInsShare 30 and
            // 20, and DanmarkShare 5 and 5 give Sum1 10.00, Sum2 50.00 and Sum3 10.00.
            foreach (System.Data.DataRow row in invoiceItemTable.Rows)
            {
                // Empty LabExpenses cells are skipped, and a DBNull cell also prints as empty.
                // Other values are parsed with the current culture.
                if (row[6].ToString() != "")
                {
                    tempPublicHealthSum = tempPublicHealthSum + double.Parse(row[6].ToString());
                }
                // Both casts need a value in the cell; a null cell throws InvalidCastException.
                tempDanmarkSum = tempDanmarkSum + (double)row[7];
                tempPatientSum = tempPatientSum + (double)row[8];
            }
            // The invoice row exists only when InvoiceObj was not null. With no items, all three
            // sums are 0.00.
            if (invoiceTable.Rows.Count > 0)
            {
                invoiceTable.Rows[0]["Sum1"] = tempPublicHealthSum.ToString("0.00");
                invoiceTable.Rows[0]["Sum2"] = tempDanmarkSum.ToString("0.00");
                invoiceTable.Rows[0]["Sum3"] = tempPatientSum.ToString("0.00");
            }
            return dataSetVar;
        }
    }
}
