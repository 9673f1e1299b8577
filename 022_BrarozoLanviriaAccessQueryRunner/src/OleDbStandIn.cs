// The OleDb types this program names come from the Access engine stand-in (stubs/OleDb), not from System.Data.
extern alias OleDbStandIn;

global using OleDbConnection = OleDbStandIn::System.Data.OleDb.OleDbConnection;
global using OleDbCommand = OleDbStandIn::System.Data.OleDb.OleDbCommand;
global using OleDbDataReader = OleDbStandIn::System.Data.OleDb.OleDbDataReader;
global using OleDbDataAdapter = OleDbStandIn::System.Data.OleDb.OleDbDataAdapter;
