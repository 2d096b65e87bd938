/*
 * Builds print rows for invoice items, reports how figures stored on an invoice differ from the
 * current patient info record, and looks up products valid at a given date. The product lookups
 * share one pattern: a filter list with a product code only when the text parses as Int32, plus a
 * validity window around the date. The matches are loaded through the product data manager and
 * then reduced to the highest version per code. All members are static and keep no state between
 * calls.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using PrireRel.CybeTor.Invoice.DL;
using PrireRel.CybeTor.Data;
using PrireRel.Data.Filters;
using PrireRel.Data;
using System.Data.SqlTypes;

namespace PrireRel.CybeTor.Invoice
{
    class InvoiceHelper
    {
        /// <summary>
        /// Flat row for one printed invoice line; most string fields start empty so an unset value
        /// prints as nothing, while predictedSubsidy starts null.
        /// </summary>
        public class PrintInvoiceItemContainer
        {
            public string productCode = "";
            public string quantity = "";
            public string description = "";
            public string toothLocation = "";
            public string predictedSubsidy;
            public double patientShare;
            public double publicHealthInsuranceShare;
            public double subsidyFromDanmark;
            public string invoiceItemId = "";
            public string invoiceId = "";
        };

        /// <summary>
        /// Totals for a printed invoice; the amounts are nullable so each can be left without a
        /// value.
        /// </summary>
        public class PrintInvoiceContainer
        {
            public double? patientShareWithInsuranceSubsidy;
            public double? patientShareWithoutInsuranceSubsidy;
            public double? toothAccountBalanceNew;
            public double? toothAccountBalanceOld;
            public double? subsidyFromYourToothAccount;
            public double? subsidyFromTilskudskort;
            public double? totalAmountToPayByPatient;
            public double? predictedSubsidyFromDanmark;
            public double? balance;
            public double? patientExpenditureBeforeInvoiceAmount;
            public string patientExpenditureBeforeInvoiceDescription;
            public bool withoutGrant;
        };


        /// <summary>
        /// Copies one invoice item into a print row, turning null amounts into 0.0, and looks up
        /// the product code only when the item has a product ID; otherwise productCode stays empty.
        /// </summary>
        public static PrintInvoiceItemContainer CreateInvoiceItemContainer(InvoiceItemObject iio, InvoiceObject invoice)
        {
            PrintInvoiceItemContainer container = new PrintInvoiceItemContainer();
            container.invoiceId = invoice.InvoiceId.ToString();
            container.invoiceItemId = iio.ItemId.ToString();

            if (iio.ProductId.HasValue)
            {
                ProductObject prod = (ProductObject)DataManagerFactory.productDataManager.GetObjectByID(iio.ProductId.ToString());
                // A product that cannot be found leaves the code empty instead of failing.
                container.productCode = prod == null ? "" : prod.ProductCode.ToString();
            }
            container.quantity = iio.Amount.ToString();
            container.description = iio.Description;
            container.toothLocation = iio.ToothLocation;
            // Prints "x" when CalcGrantFromTCard is set, otherwise leaves the column blank.
            container.predictedSubsidy = iio.CalcGrantFromTCard ? "x" : "";
            container.publicHealthInsuranceShare = iio.PublicInsShare.HasValue ? iio.PublicInsShare.Value : 0.0;
            container.subsidyFromDanmark = iio.DanmarkShare.HasValue ? iio.DanmarkShare.Value : 0.0;

            // When ElderCarePlan is the empty string, patientShare keeps its default of 0.0.
            if (invoice.ElderCarePlan != "") // If it should have a value in the report
            {
                // Items with no amount or a zero amount show no patient share, whatever the plan.
                if (!iio.Amount.HasValue || iio.Amount.Value == 0)
                {
                    container.patientShare = 0.0;
                }
                else if (invoice.ElderCarePlan == "1")
                {
                    // Plan "1" shows only the lab expenses as the patient share.
                    container.patientShare = iio.LabExpenses.HasValue ? iio.LabExpenses.Value : 0.0;
                }
                else
                {
                    // Any other plan value sums lab expenses and both patient shares, each null
                    // counted as 0; e.g. 100 + 50 + 25 = 175, or 100 + 50 + null = 150.
                    double patientShare = 0.0;
                    patientShare += iio.LabExpenses.HasValue ? iio.LabExpenses.Value : 0.0;
                    patientShare += iio.PatientShareWPubIns.HasValue ? iio.PatientShareWPubIns.Value : 0.0;
                    patientShare += iio.PatientShareWOPubIns.HasValue ? iio.PatientShareWOPubIns.Value : 0.0;
                    container.patientShare = patientShare;
                }
            }
            return container;
        }

        /// <summary>
        /// Compares five fields on the invoice with the patient info record loaded by the invoice's
        /// patient ID. It returns one line per difference, each ending in a newline, with the
        /// invoice value first and the record value second, and returns string.Empty when nothing
        /// differs.
        /// </summary>
        public static string GetBasicDataChangedSinceInvoiceCreation(InvoiceObject invoice)
        {
            string result = string.Empty;

            InvoicePatientInfoObject ipio = DataManagerFactory.invoicePatientInfoDataManager.GetObjectByID(invoice.PatientId.ToString()) as InvoicePatientInfoObject;

            StringBuilder sb = new StringBuilder();

            if (!ipio.CurrentGrantBalance.Equals(invoice.CurrentGrantBalance))
            {
                sb.Append("Saldo på tandkonto ( Faktura: " + 
                    invoice.CurrentGrantBalance +
                    "; Stamkort: " +
                    ipio.CurrentGrantBalance +
                    " )");
                sb.Append(Environment.NewLine);
            }

            // string.Equals treats two nulls as equal, so a group missing on both sides is not
            // reported.
            if (!string.Equals(ipio.DanmarkGrp, invoice.DanmarkGrp))
            {
                sb.AppendFormat("Danmark Gruppe ( Faktura: {0}; Stamkort: {1} )",
                    invoice.DanmarkGrp,
                    ipio.DanmarkGrp);
                sb.Append(Environment.NewLine);
            }

            if (!ipio.HealthInsPerc.Equals(invoice.HealthInsPerc))
            {
                sb.Append("Ekstra % helbredsdækning ( Faktura: " +
                    invoice.HealthInsPerc +
                    "; Stamkort: " +
                    ipio.HealthInsPerc +
                    " )");
                sb.Append(Environment.NewLine);
            }

            // Dates print as dd-MM-yyyy, and a missing date on either side prints as the
            // placeholder set in info1.
            if (!ipio.LastRDU.Equals(invoice.LastRDU))
            {
                string info1 = "<Ingen>";
                string info2 = info1;
                if (ipio.LastRDU.HasValue)
                {
                    info1 = ipio.LastRDU.Value.ToString("dd-MM-yyyy");
                };
                if (invoice.LastRDU.HasValue)
                {
                    info2 = invoice.LastRDU.Value.ToString("dd-MM-yyyy");
                }
                
                sb.Append("Sidste RDU ( Faktura: " +
                    info2 +
                    "; Stamkort: " +
                    info1 +
                    " )");
                sb.Append(Environment.NewLine);
            }

            if (!ipio.LastYearGrantBalance.Equals(invoice.LastYearGrantBalance))
            {
                sb.Append("Sidste års konto ( Faktura: " +
                    invoice.LastYearGrantBalance +
                    "; Stamkort: " +
                    ipio.LastYearGrantBalance +
                    " )");
                sb.Append(Environment.NewLine);
            }


            // Only a non-empty builder replaces the default, so callers can test the result
            // against string.Empty.
            if (sb.Length > 0)
            {
                result = sb.ToString();
            }

            return result;
        }

        /// <summary>
        /// Returns products valid at dateTime, with one newest version per code in no set order.
        /// Numeric text is passed as a starts-with filter on productCode. Empty or non-numeric text
        /// applies no code filter, so every product valid at the date is considered.
        /// </summary>
        private static ProductObject[] GetProductsNewestByPartialCode(string partialProductCode, DateTime dateTime)
        {
            DataFilterList filters = new DataFilterList();

            int searchbarCodeInt;
            if (!string.IsNullOrEmpty(partialProductCode) &&
                Int32.TryParse(partialProductCode, out searchbarCodeInt) // Do not filter if we cannot parse this to an Int32
            )
            {
                filters.Add(new SingleFieldStartsWithFilter("productCode", partialProductCode));
            }

            // Together the two ranges keep rows whose validFrom lies at or before the date and
            // whose validUntil lies at or after it; the SqlDateTime bounds keep the open ends
            // inside the SQL datetime range.
            filters.Add(new SingleFieldDateRangeFilter("validFrom", SqlDateTime.MinValue.Value, dateTime));
            filters.Add(new SingleFieldDateRangeFilter("validUntil", dateTime, SqlDateTime.MaxValue.Value));

            // The filters only keep revisions valid at the given date; of those,
            // only the highest version per product code is kept below

            List<ProductObject> tempResult = new List<ProductObject>();
            // Copied into a List so filterOldVersions can replace its contents in place.
            foreach (ProductObject p in DataManagerFactory.productDataManager.GetDataList(filters))
            {
                tempResult.Add(p);
            }
            filterOldVersions(tempResult);

            return tempResult.ToArray();
        }

        /// <summary>
        /// Replaces the list contents with one product per ProductCode, the one with the highest
        /// ProductVersion, and on equal versions the first one seen stays. E.g. 101 v1, 101 v3, 102
        /// v2 becomes 101 v3 and 102 v2. The order follows the dictionary's Values, which is not a
        /// defined order.
        /// </summary>
        private static void filterOldVersions(List<ProductObject> productObjects)
        {
            Dictionary<int, ProductObject> knownProductCodes = new Dictionary<int, ProductObject>();

            foreach (ProductObject product in productObjects)
            {
                if (!knownProductCodes.ContainsKey(product.ProductCode))
                {
                    knownProductCodes.Add(product.ProductCode, product);
                }
                else
                {
                    ProductObject alternativeProduct = knownProductCodes[product.ProductCode];
                    if (product.ProductVersion > alternativeProduct.ProductVersion)
                    {
                        knownProductCodes[product.ProductCode] = product;
                    }
                }
            }

            productObjects.Clear();
            productObjects.AddRange(knownProductCodes.Values);
        }

        public static ProductObject[] GetProductsNewestByPartialCodeSortedByProductCode(string partialProductCode, DateTime dateTime)
        {
            List<ProductObject> returnSet = new List<ProductObject>();
            returnSet.AddRange(GetProductsNewestByPartialCode(partialProductCode, dateTime));
            // Sorting ascending by ProductCode gives the result the defined order that the
            // dictionary step does not.
            returnSet.Sort(delegate(ProductObject s1, ProductObject s2) { return s1.ProductCode.CompareTo(s2.ProductCode); });
            return returnSet.ToArray();
        }

        /// <summary>
        /// Same filters as the partial lookup but with an exact code match and no version
        /// reduction, so several versions of one code can come back.
        /// </summary>
        private static ProductObject[] GetProductsByCode(string productCode, DateTime dateTime)
        {
            DataFilterList filters = new DataFilterList();

            int searchbarCodeInt;
            if (!string.IsNullOrEmpty(productCode) &&
                Int32.TryParse(productCode, out searchbarCodeInt) // Do not filter if we cannot parse this to an Int32
            )
            {
                filters.Add(new SingleFieldFilter("productCode", productCode));
            }

            filters.Add(new SingleFieldDateRangeFilter("validFrom", SqlDateTime.MinValue.Value, dateTime));
            filters.Add(new SingleFieldDateRangeFilter("validUntil", dateTime, SqlDateTime.MaxValue.Value));

            List<ProductObject> tempResult = new List<ProductObject>();
            foreach (ProductObject p in DataManagerFactory.productDataManager.GetDataList(filters))
            {
                tempResult.Add(p);
            }

            return tempResult.ToArray();
        }

        /// <summary>
        /// Picks the candidate with the highest ProductVersion, keeping the first on ties, and
        /// returns null when none is valid at the date. Since empty or non-numeric text adds no
        /// code filter, such input picks the highest version among all products valid at the date.
        /// </summary>
        public static ProductObject GetProductByCodeWithHighestVersion(string productCode, DateTime dateTime)
        {
            ProductObject[] productCandidates = GetProductsByCode(productCode, dateTime);
            ProductObject result = null;
            int? newestVersion = null;
            foreach (ProductObject prod in productCandidates)
            {
                if (!newestVersion.HasValue || prod.ProductVersion > newestVersion.Value)
                {
                    newestVersion = prod.ProductVersion;
                    result = prod;
                }
            }
            return result;
        }

        /// <summary>
        /// Works like GetProductByCodeWithHighestVersion, but returns null at once for text that
        /// does not parse as Int32, so it never searches across all products.
        /// </summary>
        public static ProductObject FindMostRecentProductVersionSpecific(string productCode, DateTime dateTime)
        {
            int searchbarCodeInt;
            if (!Int32.TryParse(productCode, out searchbarCodeInt))
            {
                return null;
            }

            ProductObject result = null;
            if (!string.IsNullOrEmpty(productCode))
            {
                ProductObject[] dataProducts = GetProductsByCode(productCode, dateTime);
                int? newestVersion = null;
                foreach (ProductObject prod in dataProducts)
                {
                    if (!newestVersion.HasValue || prod.ProductVersion > newestVersion.Value)
                    {
                        newestVersion = prod.ProductVersion;
                        result = prod;
                    }
                }
            }
            return result;
        }
    }
}
