// Stand-in for Brarozo.Generic (the maker's framework, not in the repository): the product families ("flavours")
// the installer framework serves. The maker's web addresses and support contacts for a flavour are not in the
// repository: they are empty.
using System;
using System.IO;
using System.Linq;

namespace Brarozo.Generic.Flavour
{
    public interface IFlavourInfo
    {
        string FlavourType { get; }

        /// <summary>
        /// The product's name as the wizard shows it, e.g. "Lanviria".
        /// </summary>
        string ProductBRAROZO { get; }

        string DownloadsUrl { get; }

        string TermsAndConditionsUrl { get; }

        string BriefName { get; }

        string BrarozoCompany { get; }

        string SupportWeb { get; }

        string SupportEmail { get; }

        string SupportPhone { get; }

        /// <summary>
        /// The folder trace logs go to until the installer knows its own (under the temp folder).
        /// </summary>
        string DefaultTraceLogPath { get; }
    }

    public class FlavourInfo : IFlavourInfo
    {
        public static readonly FlavourInfo Lanviria = new FlavourInfo("Lanviria", "Lanviria");

        public static readonly FlavourInfo PTP_TAX = new FlavourInfo("PTP_TAX", "PTP Tax");

        /// <summary>
        /// The flavours the framework serves: the installer's own (Lanviria), and one for each product an installer's
        /// PIHC config names by its product key (the flavour type the health check takes as the product key).
        /// </summary>
        private static readonly FlavourInfo[] Served =
        {
            Lanviria,
            PTP_TAX,
            new FlavourInfo("KTIME_ACC", "Lanviria Accountant Suite"),
            new FlavourInfo("KTIME_PAY", "Lanviria Payroll"),
            new FlavourInfo("KTIME_COMPAC", "Lanviria Compac")
        };

        /// <summary>
        /// No flavour yet (empty names), until the installer knows its flavour.
        /// </summary>
        public FlavourInfo() : this(string.Empty, string.Empty)
        {
        }

        private FlavourInfo(string flavourType, string productBrarozo)
        {
            FlavourType = flavourType;
            ProductBRAROZO = productBrarozo;
            DownloadsUrl = string.Empty;
            TermsAndConditionsUrl = string.Empty;
            BriefName = flavourType;
            BrarozoCompany = "BRAROZO";
            SupportWeb = string.Empty;
            SupportEmail = string.Empty;
            SupportPhone = string.Empty;
            DefaultTraceLogPath = Path.Combine(Path.GetTempPath(), "BRAROZO", flavourType);
        }

        public string FlavourType { get; private set; }

        public string ProductBRAROZO { get; private set; }

        public string DownloadsUrl { get; private set; }

        public string TermsAndConditionsUrl { get; private set; }

        public string BriefName { get; private set; }

        public string BrarozoCompany { get; private set; }

        public string SupportWeb { get; private set; }

        public string SupportEmail { get; private set; }

        public string SupportPhone { get; private set; }

        public string DefaultTraceLogPath { get; private set; }

        /// <summary>
        /// The flavour of that type (case ignored); ArgumentException for a type the framework does not serve.
        /// </summary>
        public static IFlavourInfo FromFlavourType(string flavourType)
        {
            var flavour = Served.FirstOrDefault(f => string.Equals(f.FlavourType, flavourType, StringComparison.OrdinalIgnoreCase));
            if (flavour == null)
            {
                throw new ArgumentException(string.Format("[{0}] is not a flavour type", flavourType));
            }
            return flavour;
        }
    }
}
