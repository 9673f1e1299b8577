/*
 * Entry point that reads its settings from the command line, connects to Xero through a token
 * store and runs one export. Main first runs ListerYE's year-end check. Only when that check does
 * not cancel does it run either the trial balance export (ListerTB) or the journal export
 * (Lister), both writing the CSV named by the reference number. GetCommandLines fills Main's
 * variables by reference.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Xero.Api.Example.TokenStores;
using System.Security.Cryptography.X509Certificates;
using Xero.Api.Infrastructure.OAuth;
using Xero.Api.Core.Model;

namespace Lanviria.UI
{
    static class Program
    {
        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [STAThread]
        static void Main(string[] args)
        {
            // Set before any request is made, so the connection to Xero uses TLS 1.2.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12;

            DateTime dStart = DateTime.Now;
            DateTime dEnd = DateTime.Now;
            long lRefno = 0L;
            bool bGroup = false;
            string sGuid = "";
            string sUser = "ADMINISTRATOR";
            bool bJournal = false;
            bool bClient = false;


            // The args passed in are replaced by Environment.GetCommandLineArgs, whose entry 0 is
            // the program path, which is why GetCommandLines reads from index 1.
            args = Environment.GetCommandLineArgs();
            bool bOK=GetCommandLines(args, ref dStart, ref dEnd, ref lRefno, ref bGroup, ref sUser, ref sGuid, ref bJournal,ref bClient);

            // A blank user argument falls back to ADMINISTRATOR, matching the default above.
            if (string.IsNullOrWhiteSpace(sUser))
            {
                sUser = "ADMINISTRATOR";
            }


            if (bOK == true)
            {

               

                Application.EnableVisualStyles();
                Application.SetCompatibleTextRenderingDefault(false);


                
                var user = new ApiUser { Name = sUser };

                OLEDBTokenStore store = new OLEDBTokenStore(sGuid);

                var _pmuser = store.FindUser(sUser);

                // A user not found in the store is replaced by a new PMUser, and either way it is
                // given the client GUID from the command line.
                if (_pmuser == null)
                {
                    _pmuser = new PMUser();
                }

                _pmuser.ClientGuid = sGuid;





                var file = new Xero.Api.Lanviria.Application.Public.Core(store, user
                    , _pmuser
                            , false
                         , false);

               
                file.UserAgent = ("Xero Api - Listing example");
                var Core = file;

                ListerYE _LYE = new ListerYE(Core, dEnd, lRefno, bClient, store);

                bool bCancel = _LYE.List();

                // bJournal picks the export: false runs the trial balance and true runs the
                // journal listing.
                if (bCancel==false)
                {
                    if (bJournal == false)
                    {
                        ListerTB _LTB = new ListerTB(Core, bGroup, lRefno, dStart, dEnd);//trail balance
                        _LTB.List();
                    }
                    else
                    {
                        Lister _L = new Lister(Core, bGroup, lRefno, dStart, dEnd);//this is the Code export
                        _L.List();
                    }
                }
            }
        }


        /// <summary>
        /// Expects arguments in the order start date, end date, reference, group flag, user, GUID,
        /// journal flag and client flag, at indexes 1 to 8. When only the program path is present,
        /// every value keeps the default set in Main. A value that fails to parse becomes its
        /// type's default (DateTime.MinValue, 0 or false), not Main's default. From one to seven
        /// arguments make an index go out of range, and that exception is rethrown, so bOK is
        /// either returned as true or not returned at all.
        /// </summary>
        static bool GetCommandLines(string[] args, ref DateTime dateStart, ref DateTime DateEnd, ref long lRefno, ref bool bGroup, ref string sUser, ref string sGuid,ref bool bJournal,ref bool bClient)
        {
            bool bOK = false;

            try
            {
               
                    if (args.Length > 1)
                {

                    DateTime.TryParse(args[1].ToString(), out dateStart);
                    DateTime.TryParse(args[2].ToString(), out DateEnd);

                    long.TryParse(args[3].ToString(), out lRefno);

                    bool.TryParse(args[4].ToString(), out bGroup);


                    sUser = args[5];
                    sGuid = args[6];

                    bool.TryParse(args[7].ToString(), out bJournal);
                    bool.TryParse(args[8].ToString(), out bClient);
                }
                bOK = true;
            }
            catch(Exception E)
            {
                bOK = false;
                throw E;
            }
            return bOK;
        }
    }


}
