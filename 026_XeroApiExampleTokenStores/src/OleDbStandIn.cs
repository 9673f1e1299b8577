// The OleDb types this library names come from the Access engine stand-in (stubs/OleDb), not from System.Data.
extern alias OleDbStandIn;

global using OleDbConnection = OleDbStandIn::System.Data.OleDb.OleDbConnection;
