/*
 * Tests the Access query executor against SQLite files built for each test. Each test makes a
 * temporary data folder whose CM+\ClientDB09A.mdb comes from the main program's schema script,
 * seeded with a chosen UserID. It then gets the executor, which must find its query program, and
 * reads or writes the client id through it. Results are checked by reading Config directly or by
 * searching the recorded trace lines.
 */
using System;
using System.Collections.Generic;
using System.IO;
using Brarozo.IfxLite;
using Brarozo.Lanviria.AccessQueryManager64;
using Mono.Data.Sqlite;
using Xunit;

namespace Brarozo.Lanviria.AccessQuery.Tests
{
    public class AccessQueryTests
    {
        private class TraceLog : ISimpleTraceLog
        {
            public readonly List<string> Lines = new List<string>();

            public string TraceMessage(string format, params object[] args)
            {
                // string.Format runs only when arguments are given, so a message with literal
                // braces and no arguments is kept as written instead of throwing FormatException;
                // the recorded line is also returned.
                Lines.Add(args.Length == 0 ? format : string.Format(format, args));
                return Lines[Lines.Count - 1];
            }
        }

        /// <summary>
        /// A data folder holding CM+\ClientDB09A.mdb made from the main program's schema, its one Config row holding userId.
        /// </summary>
        private static string NewDataDir(string userId)
        {
            var dataDir = Path.Combine(Path.GetTempPath(), "t022-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Path.Combine(dataDir, "CM+"));
            // The schema script is found five folders above the test's base directory, so the
            // build output must keep that depth.
            var schema = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "015_DACDAL", "schema", "ClientDB09A.sql");
            using (var connection = new SqliteConnection("Data Source=" + DbFile(dataDir)))
            {
                connection.Open();
                using (var command = new SqliteCommand(File.ReadAllText(schema), connection))
                {
                    command.ExecuteNonQuery();
                }
                // The UPDATE has no WHERE clause, so it sets UserID on every Config row; the
                // summary expects exactly one.
                using (var command = new SqliteCommand("UPDATE Config SET UserID = @id", connection))
                {
                    command.Parameters.AddWithValue("@id", userId);
                    command.ExecuteNonQuery();
                }
            }
            return dataDir;
        }

        private static string DbFile(string dataDir)
        {
            return Path.Combine(dataDir, "CM+", "ClientDB09A.mdb");
        }

        private static string ReadUserId(string dataDir)
        {
            using (var connection = new SqliteConnection("Data Source=" + DbFile(dataDir)))
            {
                connection.Open();
                using (var command = new SqliteCommand("SELECT UserID FROM Config", connection))
                {
                    // Convert.ToString turns a null or DBNull result into an empty string rather
                    // than throwing.
                    return Convert.ToString(command.ExecuteScalar());
                }
            }
        }

        private static AccessCommandExecutor FoundExecutor(TraceLog log)
        {
            var executor = (AccessCommandExecutor)AccessCommandFactory.Executor;
            // FindAccessQueryExe must return true before the executor is used; the cast throws if
            // the factory returns another type.
            Assert.True(executor.FindAccessQueryExe(log));
            return executor;
        }

        [Fact]
        public void GetClientIdReadsConfigUserId()
        {
            var log = new TraceLog();
            var dataDir = NewDataDir("ACME-0042");

            Assert.Equal("ACME-0042", FoundExecutor(log).GetAccessDBClientId(log, "KTIME_ACC", dataDir));
        }

        [Fact]
        public void UpdateClientIdWritesConfigUserId()
        {
            var log = new TraceLog();
            var dataDir = NewDataDir("OLD-1");

            FoundExecutor(log).UpdateAccessDBClientId(log, "KTIME_PAY", dataDir, "NEW-2");

            Assert.Equal("NEW-2", ReadUserId(dataDir));
        }

        [Fact]
        public void AnUnknownProductIsRefused()
        {
            var log = new TraceLog();
            var dataDir = NewDataDir("OLD-1");

            // An unknown product code gives an empty string, leaves the seeded UserID unchanged,
            // and writes a trace line naming the code.
            Assert.Equal(string.Empty, FoundExecutor(log).UpdateAccessDBClientId(log, "KTIME_OTHER", dataDir, "NEW-2"));

            Assert.Equal("OLD-1", ReadUserId(dataDir));
            Assert.Contains(log.Lines, line => line.Contains("Lanviria product [KTIME_OTHER] not defined"));
        }
    }
}
