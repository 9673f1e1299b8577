/*
 * Writes the trial balance that Xero reports for the end date to the same CSV layout Lister uses.
 * List visits the report's section rows and splits each nested row's first cell into a name and a
 * code with GetAccountNumber. It takes one signed amount from the cells at index 3 and 4 and
 * writes one line per row, sorted by code. Rows named "Total" are left out. When the report yields
 * at most one row, a single marker line is written instead.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Xero.Api.Core;
using Xero.Api.Core.Model;
using Xero.Api.Core.Model.Reports;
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
    class ListerTB
    {
        #region Variables

        private readonly IXeroCoreApi _api;
        IEnumerable<CSV> GroupedlCSV;
        DateTime dStart;
        DateTime dEnd;


        long lRef;
        bool bGrp;

        #endregion    
        #region FILES
        
        string sOutPath()
        {
            string sOutPath = "";

            sOutPath = Environment.GetEnvironmentVariable("LocalAppData");
            sOutPath = sCatPath(sOutPath, "WelneTo\\Xero" + lRef + ".csv");

            return sOutPath;
        }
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

                if (sCheck == @"\")
                {
                    sEnd = sCheck;
                }
            }

            return sStart + sEnd;
        }

        #endregion
        #region LISTING
        public ListerTB(IXeroCoreApi api, bool _bGrp, long _lRef, DateTime _dStart, DateTime _dEnd)
        {

            this._api = api;
            this.bGrp = _bGrp;
            this.lRef = _lRef;
            this.dStart = _dStart;
            this.dEnd = _dEnd;
        }
        /// <summary>
        /// Only top-level rows that have nested Rows are visited; those nested rows are the ones
        /// turned into CSV lines.
        /// </summary>
        public void List()
        {
             List<CSV> lCSV = new List<CSV>();
            var rs = _api.Reports;
            Report rTB = rs.TrailBalance(dEnd);

            foreach (var z in rTB.Rows)
            {
                if (z.Rows != null)
                {
                    foreach (ReportRow y in z.Rows)
                    {
                        string iICode = "";
                        string sCode = GetAccountNumber(y.Cells[0].Value.ToString(),out iICode);
                        // Empty or null cells count as 0. The index 4 amount is negated, so a
                        // value of 150 there becomes -150 and is later written in the fourth
                        // column.
                        decimal dPre = y.Cells[3].Value == "" || y.Cells[3].Value == null ? 0 : Convert.ToDecimal(y.Cells[3].Value);
                        decimal dAfter = y.Cells[4].Value == "" || y.Cells[4].Value == null ? 0 : Convert.ToDecimal(y.Cells[4].Value) * -1;

                        decimal dNewAmount;
                        dNewAmount = 0;
                        // When both amounts are zero, the result stays 0. The index 3 amount is
                        // used only when index 4 is zero. If both are non-zero, the negated index
                        // 4 amount wins, so 80 and 30 give -30.
                        if (dPre != 0 || dAfter != 0)
                        {
                            dNewAmount = (dPre != 0 && dAfter == 0) ? dPre : dAfter;
                        }



                        // Colons become "-" as well as commas becoming "/", and the parsed code,
                        // not the name, goes in the first column.
                        lCSV.Add(new CSV { sCode = iICode, sName = sCode.Replace(",","/").Replace(":","-"), dAm = dNewAmount });
                    }
                }
            }

            // Nothing is merged here: each report row becomes one CSV line, ordered by code as
            // text.
            GroupedlCSV = lCSV.OrderBy(CSV => CSV.sCode);
            
            string sWritePath = sOutPath();


            using (StreamWriter file = new StreamWriter(sWritePath))
            {
                // The count includes any "Total" rows, so a report with one account line plus a
                // total still passes this check and writes just the account line.
                if (lCSV.Count > 1)
                {
                    foreach (var val in GroupedlCSV)
                    {
                        if (val.sName!="Total")
                        {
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
                else
                {
                    file.WriteLine("NO CODES TO USE");
                }
                
            }
        }
        #endregion
        /// <summary>
        /// Splits a report label of the form "Name (Code)" on '('. Without a '(', the whole text is
        /// the name and the code is "-1". Otherwise the code is the last piece with ')' removed,
        /// and the name is the earlier pieces joined without their '(' characters. For example,
        /// "Sales (200)" gives the name "Sales " with its trailing space and the code "200".
        /// </summary>
        private string GetAccountNumber(string value,out string iCode)
        {
            string sName="";

            var parts = value.Split(new char[] { '(' });
          
            if(parts.Length==1)
            {
                iCode = "-1";
                return value;
            }

            for (int i=0;i<parts.Length-1;i++)
            {
                sName = sName + parts[i];
            }
            iCode = parts[parts.Length-1].Replace(")","");

            return sName;
        }
    }
}
