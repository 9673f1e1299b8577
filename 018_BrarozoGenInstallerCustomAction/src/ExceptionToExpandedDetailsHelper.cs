/*
 * Builds a multi-line text report of an exception and its whole chain of inner exceptions. Each
 * public overload creates a StringBuilder and hands it to the private recursive writer at level 0.
 * Two of them first write a heading built from a caller's format and arguments, followed by a
 * blank line. The writer prints the type, then either just the message or the full details, with
 * extra lines for SqlException and InstallerException. It then recurses into InnerException one
 * level deeper.
 */
using System;
using System.Data.SqlClient;
using System.Text;
using Microsoft.Deployment.WindowsInstaller;

namespace Brarozo.GenInstaller.CustomAction
{
	public static class ExceptionToExpandedDetailsHelper
	{
		public static string ExceptionToExpandedDetails(this Exception ex, string format, params object[] args)
		{
			StringBuilder sb = new StringBuilder();

			sb.AppendFormat(format, args);
			sb.AppendLine().AppendLine();

			ExceptionToExpandedDetails(sb, ex, 0, false);
			return sb.ToString();
		}

		public static string ExceptionToExpandedDetails(this Exception ex)
		{
			StringBuilder sb = new StringBuilder();

			ExceptionToExpandedDetails(sb, ex, 0, false);
			return sb.ToString();
		}


		public static string ExceptionToExpandedDetails(this Exception ex, bool useMsgOnly, string format, params object[] args)
		{
			StringBuilder sb = new StringBuilder();

			sb.AppendFormat(format, args);
			sb.AppendLine().AppendLine();

			ExceptionToExpandedDetails(sb, ex, 0, useMsgOnly);
			return sb.ToString();
		}

		public static string ExceptionToExpandedDetails(this Exception ex, bool useMsgOnly)
		{
			StringBuilder sb = new StringBuilder();

			ExceptionToExpandedDetails(sb, ex, 0, useMsgOnly);
			return sb.ToString();
		}


		/// <summary>
		/// Indentation is two spaces per level, so level 2 gets four spaces; the "Inner Exception
		/// [Level n]" header itself is never indented. Recursion ends when InnerException is null,
		/// so one section is written for each exception in the chain.
		/// </summary>
		private static void ExceptionToExpandedDetails(StringBuilder sb, Exception ex, int level, bool useMsgOnly)
		{
			string spacer = new String(' ', level * 2);

			if (level != 0)
			{
				sb.AppendFormat("Inner Exception [Level {0}]", level);
				sb.AppendLine();
			}

			sb.AppendFormat("{0}Exception: {1}", spacer, ex.GetType().ToString());
			sb.AppendLine().AppendLine();

			// With useMsgOnly only Message is written; otherwise the full ToString text, which
			// includes the stack trace and the inner exception text as well.
			if (useMsgOnly)
			{
				sb.AppendFormat("{0}{1}", spacer, ex.Message);
			}
			else
			{
				AddBespokeExceptionDetails(sb, spacer, ex);
			}

			sb.AppendLine().AppendLine();

			if (ex.InnerException != null)
			{
				ExceptionToExpandedDetails(sb, ex.InnerException, level + 1, useMsgOnly);
			}
		}

		private static void AddBespokeExceptionDetails(StringBuilder sb, string spacer, Exception ex)
		{
			// The spacer only indents the first line, because any following lines of the ToString
			// text start unindented.
			sb.AppendFormat("{0}{1}", spacer, ex);

			if (ex is SqlException)
			{
				AddSqlExceptionDetails(sb, ex as SqlException);
			}
			else if (ex is InstallerException)
			{
				AddInstallerExceptionDetails(sb, ex as InstallerException);
			}

		}


		/// <summary>
		/// The format uses argument 0 twice, so ErrorCode 1603 is written as "ErrorCode: 1603
		/// (0x00000643)".
		/// </summary>
		private static void AddInstallerExceptionDetails(StringBuilder sb, InstallerException ex)
		{
			sb.AppendLine()
			  .AppendLine("Additional Installer Exception details")
			  .AppendLine()
			  .AppendFormat("ErrorCode: {0} (0x{0:X8}) ", ex.ErrorCode);


            // GetErrorRecord may return null when there is no error record, in which case only the
            // code line is written; the using statement disposes the record once its fields have
            // been read.
            using (Record errRec = ex.GetErrorRecord())
            {
                if (errRec != null)
                {
                    sb.AppendFormat("Error Record: Field Count = {0}", errRec.FieldCount).AppendLine();

                    // iterate over all record fields
                    for (int recFlds = 1; recFlds <= errRec.FieldCount; recFlds++)
                    {
                        // A null field is written as an empty value.
                        string v = Convert.ToString(errRec[recFlds]);

                        // Fields are read from 1 up to FieldCount inclusive, so a record with
                        // three fields gives lines [1], [2] and [3], followed by the record's own
                        // ToString text.
                        sb.AppendFormat("[{0}]=[{1}]", recFlds, v).AppendLine();
                    }

                    sb.AppendLine(errRec.ToString());
                }
            }
		}

		private static void AddSqlExceptionDetails(StringBuilder sb, SqlException ex)
		{
			sb.AppendLine()
			  .AppendLine("Additional SqlException details")
			  .AppendLine()
			  .AppendFormat("ErrorCode: {0} (0x{0:X8}) ", ex.Number);


			// A line number of 0 and an empty procedure or server are treated as not available and
			// left out, while State and Class are always written.
			if (ex.LineNumber != 0)
			{
				sb.AppendFormat("| LineNumber: {0}  ", ex.LineNumber);
			}

			if (!String.IsNullOrEmpty(ex.Procedure))
			{
				sb.AppendFormat("| Proc: {0} ", ex.Procedure);
			}

			if (!String.IsNullOrEmpty(ex.Server))
			{
				sb.AppendFormat("| Server: {0} ", ex.Server);
			}

			sb.AppendFormat("| State: {0}", ex.State);
			sb.AppendFormat("| Class (severity): {0}", ex.Class);
			sb.AppendLine();

			if (ex.Errors.Count > 0)
			{
				sb.AppendLine("     SqlErrors Collection");
			}


			// Each SqlError gets its own line, indented five spaces and numbered from 0, using the
			// same skip rules as the summary line above.
			for (int i = 0; i < ex.Errors.Count; i++)
			{
				SqlError err = ex.Errors[i];

				sb.AppendFormat("     Index #{0} ", i);

				if (err.LineNumber != 0)
				{
					sb.AppendFormat("| LineNumber: {0}  ", err.LineNumber);
				}

				if (!String.IsNullOrEmpty(err.Procedure))
				{
					sb.AppendFormat("| Proc: {0} ", err.Procedure);
				}

				if (!String.IsNullOrEmpty(err.Server))
				{
					sb.AppendFormat("| Server: {0} ", err.Server);
				}

				sb.AppendFormat("| State: {0}", err.State);
				sb.AppendFormat("| Class (severity): {0}", err.Class);
				sb.AppendLine();
			}

			sb.AppendLine();
		}
	}
}
