/*
 * Checks that the customer-details test step reads the customer reference from a data folder's
 * database into the active install's user config file. ComposeModel builds the health model from
 * MEF catalogs of two assemblies. NewDataDir makes a temporary folder whose database comes from a
 * schema script and carries one user ID; the sequence tests reuse it. The test sets the global
 * product key, points the user config at that folder, builds the step's test by its Id, runs it,
 * and checks both the status and the reference.
 */
using System;
using System.ComponentModel.Composition.Hosting;
using System.IO;
using Brarozo.GenHealthCheck.Lanviria.Model;
using Brarozo.GenHealthCheck.Sequence.TestSteps;
using Brarozo.Lanviria;
using Mono.Data.Sqlite;
using Xunit;

namespace Brarozo.GenHealthCheck.Lanviria.Tests
{
    public class CustomerDetailsTests
    {
        /// <summary>
        /// The health model with 016's parts, composed as the wizard's bootstrapper composes them.
        /// </summary>
        private static IGenHealthCheckModel ComposeModel()
        {
            // The catalog joins the Lanviria model assembly and the generic health-check assembly
            // so that each one's exports can fill the other's imports when the model is built.
            var catalog = new AggregateCatalog(
                new AssemblyCatalog(typeof(LanviriaUserConfigFile).Assembly),
                new AssemblyCatalog(typeof(IGenHealthCheckModel).Assembly));
            return new CompositionContainer(catalog).GetExportedValue<IGenHealthCheckModel>();
        }

        /// <summary>
        /// A data folder with no install history, holding CM+\ClientDB09A.mdb made from the main program's schema with
        /// one Config row.
        /// </summary>
        internal static string NewDataDir(string userId)
        {
            // The "N" format gives 32 hex digits with no dashes, so each call gets a folder name
            // no other call uses.
            var dataDir = Path.Combine(Path.GetTempPath(), "t016-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Path.Combine(dataDir, "CM+"));
            // The schema script is found by climbing five levels up from the test assembly's base
            // directory, so the test depends on where the build puts its output.
            var schema = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "015_DACDAL", "schema", "ClientDB09A.sql");
            // The file has an .mdb name but is opened through Mono's SQLite provider, so what is
            // written there is a SQLite database, created when the connection opens.
            using (var connection = new SqliteConnection("Data Source=" + Path.Combine(dataDir, "CM+", "ClientDB09A.mdb")))
            {
                connection.Open();
                using (var command = new SqliteCommand(File.ReadAllText(schema), connection))
                {
                    command.ExecuteNonQuery();
                }
                // The UPDATE has no WHERE clause and changes every Config row, so it depends on
                // the schema script inserting the one row; if there were none, no user ID would be
                // stored.
                using (var command = new SqliteCommand("UPDATE Config SET UserID = @id", connection))
                {
                    command.Parameters.AddWithValue("@id", userId);
                    command.ExecuteNonQuery();
                }
            }
            return dataDir;
        }

        [Fact]
        public void ReadCustomerDetailsTakesTheReferenceFromTheAccessDatabase()
        {
            var model = ComposeModel();
            // The product key the installer's PIHC config set while the models loaded.
            LanviriaGlobal.PRODUCT_KEY = LanviriaGlobal.KEY_ACCOUNTANT_SUITE;
            // The user config is cast to the Lanviria interface because DataDir and
            // CustomerReference are declared there.
            var userConfig = (ILanviriaUserConfigFile)model.ActiveInstall.UserConfigFile;
            userConfig.DataDir = NewDataDir("ACME-0042");

            var test = model.TestFrwx.GetTestBuilder(TEST_GEN_READ_LANVIRIA_CUSTOMER_DETAILS_INFO.Id).BuildTest();
            test.Execute();

            Assert.Equal(TestStatus.Passed, test.Status);
            // The expected reference is the user ID that NewDataDir wrote into Config, so it shows
            // the value came from the database.
            Assert.Equal("ACME-0042", userConfig.CustomerReference);
        }
    }
}
