using System.Data.OleDb;

namespace Brarozo.Lanviria.AccessQueryRunner
{
    public static class LanviriaAccessHelperFactory
    {
        /// <summary>
        /// This is settable so that another implementation can be swapped in before Main uses
        /// Helper.
        /// </summary>
        public static ILanviriaAccessHelper Helper { get; set; }

        static LanviriaAccessHelperFactory()
        {
            Helper = new LanviriaAccessHelper();
        }
    }
}
