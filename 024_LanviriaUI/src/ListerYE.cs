/*
 * Checks, before any listing runs, whether the Xero organisation's financial year end matches the
 * end date passed in, and returns a flag telling the caller whether to stop. In normal mode a
 * mismatch asks the user whether to continue. Answering No writes "USER CANCEL" to the output CSV
 * in place of account rows. In client mode no check is made: the organisation name is saved
 * through the token store and the flag is always true, so no listing follows.
 */
using System;
using System.Collections.Generic;
using System.IO;
using Xero.Api.Core;
using Xero.Api.Core.Model;
using Xero.Api.Example.TokenStores;
using System.Windows.Forms;
using Xero.Api.Infrastructure.Exceptions;
using Xero.Api.Core.Response.Exceptions;
using System.Security.Principal;
using Xero.Api;
using Xero.Api.Core.Endpoints;

namespace Lanviria.UI
{
    class ListerYE
    {
        #region Variables

        private readonly IXeroCoreApi _api;
        DateTime dEnd;


        long lRef;
        bool bClient;
        OLEDBTokenStore store;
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
        public ListerYE(IXeroCoreApi api,DateTime _dEnd,long _lRef,bool _bClient, OLEDBTokenStore _store)
        {

            this._api = api;
            this.dEnd = _dEnd;
            this.lRef = _lRef;
            this.bClient = _bClient;
            this.store = _store;
        }
        /// <summary>
        /// Returns true to cancel. For example, a Xero year end of 31/3 with a dEnd of 31/12
        /// differs in month, so the prompt appears, and true is returned only if the user answers
        /// No.
        /// </summary>
        public bool List()
        {
            int iDay = 0;
            int iMonth = 0;
            int iDayNow = 0;
            int iMonthNow = 0;

            Organisation o = _api.Organisation;

            bool bCancel = false;

            // A value that fails to parse leaves 0, which matches no real day or month and so
            // brings up the prompt.
            int.TryParse(o.FinancialYearEndDay.ToString(), out iDay);
            int.TryParse(o.FinancialYearEndMonth.ToString(), out iMonth);

            int.TryParse(dEnd.Day.ToString(), out iDayNow);
            int.TryParse(dEnd.Month.ToString(), out iMonthNow);

            

            string sOrgName;
            
            sOrgName = o.Name;

           if(bClient==false)
            {
               
                // The && short-circuits, so the message box is shown only when the day or month
                // differ.
                if ((iDay != iDayNow || iMonthNow != iMonth) && (MessageBox.Show("The Xero financial year end is " + iDay + "/" + iMonth + " which doesn't match the year end of " + iDayNow + "/" +iMonthNow + " within Accounts Production. Would you like to continue with the import?", "Financial year difference", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) == DialogResult.No))
                {
                    bCancel = true;
                    string sWritePath = sOutPath();


                    using (StreamWriter file = new StreamWriter(sWritePath))
                    {
                        file.WriteLine("USER CANCEL");
                    }
                }
            }
            else
            {                              
                bCancel = true;
                // The organisation name is stored against the store's _ClientGUID value.
                store.AddClientName(sOrgName, store._ClientGUID);              
            }

            return bCancel;
        }
        #endregion
    }
}
