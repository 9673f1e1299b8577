/*
 * Exports account totals from Xero journals to a CSV file. Lister pages through the journals,
 * keeps the lines of those dated within the inclusive start and end range, and sums their net
 * amounts per account code and name. It then writes one row per account. The output path comes
 * from sOutPath, which joins the LocalAppData folder to a file name built from the reference
 * number via sCatPath. CSV is the row type shared with ListerTB, which writes the same column
 * layout.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Xero.Api.Core;
using Xero.Api.Core.Model;
using Xero.Api.Example.TokenStores;
using System.Windows.Forms;
using Xero.Api.Infrastructure.Exceptions;
using Xero.Api.Core.Response.Exceptions;
using System.Security.Principal;
using System.Data;
using Xero.Api;
using Xero.Api.Core.Endpoints;

namespace Lanviria.UI
{
    /// <summary>
    /// One output row holds an account code, an account name and a signed net amount. Positive
    /// amounts go to the third CSV column and negative ones to the fourth.
    /// </summary>
    class CSV
    {
        public string sCode;
        public string sName;
        public decimal dAm;
       
        public CSV()
        {

        }
    }
    class Lister
    {
        #region Variables

        private readonly IXeroCoreApi _api;
        IEnumerable<CSV> GroupedlCSV;
        IEnumerable<Journal> foundJournals;
        DateTime dStart;
        DateTime dEnd;

       
        long lRef;
        bool bGrp;

        #endregion        
        #region FILES
        
        /// <summary>
        /// The CSV goes under LocalAppData\WelneTo and is named by the reference number, so a
        /// reference of 42 gives Xero42.csv. ListerTB and ListerYE write the same path, so each run
        /// overwrites it.
        /// </summary>
        string sOutPath()
        {
            string sOutPath = "";

            sOutPath = Environment.GetEnvironmentVariable("LocalAppData");
            sOutPath = sCatPath(sOutPath, "WelneTo\\Xero" + lRef + ".csv");

            return sOutPath;
        }
        /// <summary>
        /// Joins two path pieces after trimming both, adding a backslash to a non-empty sStart that
        /// does not already end in one. For example, "C:\Data" and "WelneTo\Xero42.csv" give
        /// "C:\Data\WelneTo\Xero42.csv".
        /// </summary>
        string sCatPath(string sStart, string sEnd)
        {
            sStart = sStart.Trim();
            sEnd = sEnd.Trim();

            string sCheck;

            if (sStart.Length > 0)
            {
                sCheck = sStart.Substring(sStart.Length - 1);
                if (sCheck != @"\")
                {
                    sStart = sStart + @"\";
                }
            }

            if (sEnd.Length > 0)
            {
                sCheck = sEnd.Substring(sEnd.Length - 2);
               
                if (sCheck==@"\")
                {
                    sEnd=sCheck;
                }
            }

            return sStart + sEnd;
        }
        #endregion
        #region LISTING
        public Lister(IXeroCoreApi api,bool _bGrp, long _lRef, DateTime _dStart, DateTime _dEnd)
        {
          
            this._api = api;
            this.bGrp = _bGrp;
            this.lRef = _lRef;
            this.dStart = _dStart;
            this.dEnd = _dEnd;
        }
        /// <summary>
        /// Journals are read a page at a time. The first call has no offset, and each later call
        /// passes the Number of the last journal in the previous page as the offset. A page of
        /// exactly 100 journals means more may follow; any smaller page, including an empty one,
        /// ends the loop.
        /// </summary>
        public void List()
        {
            int iLoop = 0;
            int iCountCodes;
            // Holds the offset for each page, indexed by iLoop. Slot 0 is never used as an offset,
            // and the array grows by one slot per extra page.
            int[] iCountJournalNumbers = new int[1];
            bool bAll = false;
            bool bGo = false;
         
            List<CSV> lCSV = new List<CSV>();
            do
            {
                
                if (iLoop == 0)
                {
                    
                    iCountCodes = _api.Journals.Find().Count();
                    foundJournals = _api.Journals.Find();
                }
                else
                {
                 
                    iCountCodes = _api.Journals.Offset(iCountJournalNumbers[iLoop]).Find().Count();
                    foundJournals = _api.Journals.Offset(iCountJournalNumbers[iLoop]).Find();
                }
               


                foreach (Journal J in foundJournals.ToList())
                {
                    bGo = false;
                    // Both bounds are inclusive, so journals dated exactly on dStart or dEnd are
                    // kept.
                    if (J.Date >= dStart && J.Date <= dEnd)
                    {
                        bGo = true;
                    }
                    if (bGo)
                    {
                        foreach (Line L in J.Lines.ToList())
                        {
                            string sCode = "";
                            // Lines without an account code are grouped under "-1".
                            if (L.AccountCode == null)
                            {                               
                                sCode = "-1";                               
                            }
                            else
                            {
                                sCode = L.AccountCode;
                            }

                            // Commas in the account name become "/" so that a name cannot add
                            // columns to the CSV row.
                            lCSV.Add(new CSV {sCode = sCode, sName = L.AccountName.Replace(",", "/"), dAm = L.NetAmount});
                        }
                    }
                }

                // For example, a first page of 100 journals whose last Number is 100 sets iLoop to
                // 1, grows the array to two slots and stores 100 there, so the next request is
                // Offset(100).
                if (iCountCodes == 100)
                {
                    iLoop = iLoop + 1;
                    if (iLoop > iCountJournalNumbers.Length - 1)
                    {
                        Array.Resize(ref iCountJournalNumbers, iCountJournalNumbers.Length + 1);
                    }
                    iCountJournalNumbers[iLoop] = foundJournals.Last().Number;
                }
                else
                {                   
                    bAll = true;
                }
            } while (bAll == false);

            // Rows with the same code and name are merged and their amounts summed, while one code
            // under two different names stays as two rows. The output is ordered by code as text,
            // so "1000" comes before "200".
            GroupedlCSV = lCSV.OrderBy(CSV => CSV.sCode).GroupBy(CSV => new { CSV.sCode, CSV.sName })
            .Select(g => new CSV { sCode = g.Key.sCode, sName = g.Key.sName, dAm = g.Sum(CSV => CSV.dAm) });

            string sWritePath = sOutPath();


            // StreamWriter replaces any existing file at this path.
            using (StreamWriter file = new StreamWriter(sWritePath))
            {
                foreach (var val in GroupedlCSV)
                {
                    // Zero and positive totals fill the third column and leave the fourth empty.
                    // Negatives are written as their absolute value in the fourth column, so
                    // -25.50 on code 200 gives "200,Name,,25.50".
                    if (val.dAm >= 0)
                    {
                        file.WriteLine(val.sCode + "," + val.sName + "," + Math.Abs(val.dAm) + ",");
                    }
                    else
                    {
                        file.WriteLine(val.sCode + "," + val.sName + "," + "," + Math.Abs(val.dAm));
                    }
                }
            }
        }
        #endregion
    }
}
