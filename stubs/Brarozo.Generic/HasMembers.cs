// Stand-in for Brarozo.Generic (the maker's framework, not in the repository): the small contracts a product's
// installer details are made of.
namespace Brarozo.Generic
{
    public interface IHasProductName
    {
        string ProductName { get; set; }
    }

    public interface IHasDataDir
    {
        string DataDir { get; set; }
    }

    public interface IHasCompanyName
    {
        string CompanyName { get; set; }
    }
}
