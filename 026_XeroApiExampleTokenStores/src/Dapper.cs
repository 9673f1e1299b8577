// The store's embedded copy of Dapper (namespace Xero.Api.Example.TokenStores.Dapper) was not committed; the
// Query/Execute extensions it calls come from NuGet's Dapper, whose namespace every file of this library imports.
global using Dapper;

namespace Xero.Api.Example.TokenStores.Dapper
{
}
