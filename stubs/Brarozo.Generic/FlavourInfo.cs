// Stand-in for Brarozo.Generic (the maker's framework, not in the repository): the product families ("flavours")
// the installer framework serves.
namespace Brarozo.Generic.Flavour
{
    public class FlavourInfo
    {
        public static readonly FlavourInfo Lanviria = new FlavourInfo("Lanviria");

        private FlavourInfo(string flavourType)
        {
            FlavourType = flavourType;
        }

        public string FlavourType { get; private set; }
    }
}
