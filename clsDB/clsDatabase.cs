/*
 * Wraps SQL Server access in one connection string built from a server name, so DBServer must be
 * set before any query or command runs. Most public methods open a new connection into the shared
 * DBconn field, run one statement, then close it in a finally block. They report success as a bool
 * rather than letting the exception escape. Failures are written through the clsLogs logger with
 * the error text and, for most methods, the query. Results come back through ref arguments:
 * delimited row strings, a filled DataSet or an image stream.
 */
using System;
using System.Collections;
using System.Data;
using System.IO;
using System.Windows.Forms;
using System.Data.SqlClient;
using Microsoft.VisualBasic.CompilerServices;
using System.Data.Common;
using Microsoft.VisualBasic;

namespace clsDB
{
    /// <summary>Error kinds callers pass to clsLogs.WriteErrLog (0 = the application log).</summary>
    public enum enuErrType
    {
        /// <summary>
        /// Zero is the only declared member; the logging calls below pass integer codes directly
        /// instead of this enum.
        /// </summary>
        Generalization = 0
    }

    public class clsDatabase
	{
		// DB Connection Variable
		private System.Data.SqlClient.SqlConnection DBconn;
		// DB Data Adapter
		private System.Data.SqlClient.SqlDataAdapter DBdataadpt;
		// Database Connection String
		// Trusted_Connection=FALSE; += security reason
		private string ConnStr;
		// Database Logs
		private clsLogs.clsLogs DBLogs;
		// Declare database server
		private string _DBServer;

        public clsDatabase() : base()
        {
            // The logger is created up front, so every error path below can write to DBLogs
            // without a null check.
            DBLogs = new clsLogs.clsLogs();
        }

        /// <summary>
        /// Setting the server rebuilds ConnStr at once. Until a server is set ConnStr stays null,
        /// so connection attempts fail and are logged.
        /// </summary>
        public string DBServer
		{
			get
			{
				return _DBServer;
			}
			set
			{
				// Set database server
				_DBServer = value;
				// Database connection strings
				SetConnStr();
			}
		}

		/// <summary>
		/// Only the server part varies; the other connection options are fixed.
		/// MultipleActiveResultSets lets one connection hold more than one open reader.
		/// </summary>
		private void SetConnStr()
		{
			// Server connection and connection strings
			ConnStr = "SERVER=" + _DBServer + ";DATABASE=VelraVik;User ID=LORVARENSol08;Password=<SERVICE_LOGIN_PASSWORD>;Trusted_Connection=FALSE;Persist Security Info=False;MultipleActiveResultSets=True";
		}

		// Function For Opening SQL Connection
		private bool OpenSQLConn()
		{
			// Each call assigns a new connection to DBconn, and callers pair it with CloseSQLConn,
			// which closes whatever DBconn holds at that moment.
			bool OpenSQLConn = true;
			try
			{
				DBconn = new System.Data.SqlClient.SqlConnection(ConnStr);
				DBconn.Open();
			}
			catch (System.Exception ex)
			{
				DBLogs.WriteErrLog(2, "<Open SQL Connection Error>" + ex.Message);
				OpenSQLConn = false;
			}
			return OpenSQLConn;
		}

		//  Function for closing SQL Connection
		private bool CloseSQLConn()
		{
			// Dispose in the finally runs even when Close throws, so the connection object is
			// released either way; the result only reflects whether Close succeeded.
			bool CloseSQLConn = true;
			try
			{
				DBconn.Close();
			}
			catch (Exception ex)
			{
				DBLogs.WriteErrLog(2, "<Close SQL Connection Error>" + ex.Message);
				CloseSQLConn = false;
			}
			finally
			{
				DBconn.Dispose();
			}
			return CloseSQLConn;
		}

		//	Function to check database connection
		public bool CheckDBConnection()
		{
			// A local connection leaves the shared DBconn untouched; it is opened only to test
			// that the server can be reached, then closed and disposed in the finally.
			SqlConnection LocalConn = new SqlConnection(ConnStr);
			bool CheckDBConnection = true;
			try
			{
				LocalConn.Open();
			}
			catch (Exception ex)
			{
				DBLogs.WriteErrLog(2, "<Check database connection error>" + ex.Message);
				CheckDBConnection = false;
			}
			finally
			{
				LocalConn.Close();
				LocalConn.Dispose();
			}
			return CheckDBConnection;
		}

		//	Function for execute Sql Bulk Copy
		public bool ExecuteSQLBulkCopy(System.Data.DataTable DataTable, string TableName)
		{
			try
			{
				//   Open Sql connection
				if (OpenSQLConn())
				{
					// The connection is closed once the copy ends.
					try
					{
						// SqlBulkCopy reuses the already open shared connection and writes every
						// row of DataTable to TableName. With no column mappings added, columns
						// are matched by ordinal position.
						using (System.Data.SqlClient.SqlBulkCopy mBC = new System.Data.SqlClient.SqlBulkCopy(DBconn))
						{
							mBC.DestinationTableName = TableName;
							mBC.WriteToServer(DataTable);
						}
					}
					finally
					{
						// This inner finally closes the connection even when WriteToServer throws;
						// the outer catch then logs the error and returns false.
						CloseSQLConn();
					}
				}
				else
				{
					return false;
				}
			}
			catch (Exception ex)
			{
				DBLogs.WriteErrLog(2, "<Execute sql bulk copy error>" + ex.Message);
				return false;
			}
			return true;
		}

		public bool ConvertDataSetToDataTable(string Query, ref System.Data.DataTable dt)
		{
			return false;
		}

		//	Function For Executing SQL Query
		public bool ExecuteSQLQuery(string Query, ref ArrayList AResult, params SqlParameter[] Parameters)
		{
			// Each row becomes one string in which every column is trimmed and followed by the
			// pipe. For example, a row of 'A ', NULL and 5 gives "A| |5|", with the NULL shown as
			// a single space.
			const string Delim = "|";
			System.Data.SqlClient.SqlCommand cmd = null;
			System.Data.SqlClient.SqlDataReader dr = null;
			int CCount = 0;
			bool bcon = default;
			string strLine = "";
			int i = 0;
			bcon = OpenSQLConn();
			if (bcon)
			{
				try
				{
					cmd = new System.Data.SqlClient.SqlCommand(Query, DBconn);
					if (Parameters != null) cmd.Parameters.AddRange(Parameters);
					// A timeout of 0 makes the command wait without any time limit.
					cmd.CommandTimeout = 0;
					dr = cmd.ExecuteReader();
					CCount = dr.FieldCount;
					while (dr.Read())
					{
						strLine = "";
						if (CCount > 1)
						{
							var loopTo = CCount - 1;
							for (i = 0; i <= loopTo; i++)
							{
								if (dr[i] == DBNull.Value)
								{
									strLine = strLine + " " + Delim;
								}
								else
								{
									strLine = strLine + Strings.Trim(dr[i].ToString()) + Delim;
								}
							}
						}
						else
						{
							// With a single column the DBNull check is skipped, and
							// DBNull.Value.ToString() is empty, so a NULL row gives just "|".
							strLine = strLine + Strings.Trim(dr[0].ToString()) + Delim;
						}
						// Rows are appended, so entries already in AResult are kept; only the
						// failed-connection path clears the list.
						AResult.Add(strLine);
					}
				}
				catch (System.Exception exp)
				{
					// If it fails partway, the rows read so far stay in AResult while the method
					// returns false.
					DBLogs.WriteErrLog(2, "<Execute sql query error>" + exp.Message + "Query : " + Query);
					bcon = false;
				}
				finally
				{
					if (dr != null)
					{
						dr.Close();
						while (!dr.IsClosed)
						{
							System.Windows.Forms.Application.DoEvents();
						}
					}
					cmd.Dispose();
					CloseSQLConn();
				}
			}
			else
			{
				AResult.Clear();
				bcon = false;
			}
			return bcon;
		}

		// Function for execute SQL Command
		public bool ExecuteSQLCommand(string Query)
		{
			System.Data.SqlClient.SqlCommand cmd;
			bool Results = true;
			try
			{
				if (OpenSQLConn())
				{
					cmd = new System.Data.SqlClient.SqlCommand(Query, DBconn);
					cmd.CommandTimeout = 0;
					// The affected-row count is discarded, so success means only that no exception
					// was raised.
					cmd.ExecuteNonQuery();
				}
				else
				{
					Results = false;
				}
			}
			catch (System.Exception ex)
			{
				DBLogs.WriteErrLog(2, "<Execute sql command error>" + ex.Message + "\r\n" + "(Query : " + Query + ")");
				Results = false;
			}
			finally
			{
				CloseSQLConn();
			}
			return Results;
		}	

		//	Function For Executing SQL Query
		public bool ExecuteSQLTable(string Query, ref DataSet ResultDataSet)
		{
			System.Data.SqlClient.SqlCommand DBcmd;
			bool Results = true;
			try
			{
				// There is no explicit Open here. Fill opens the closed connection itself for the
				// read and closes it again.
				DBconn = new System.Data.SqlClient.SqlConnection(ConnStr);
				DBcmd = new System.Data.SqlClient.SqlCommand(Query, DBconn);
				DBcmd.CommandTimeout = 0;
				DBdataadpt = new System.Data.SqlClient.SqlDataAdapter(DBcmd);
				// --- Data Adapter Read Table Result
				DBdataadpt.Fill(ResultDataSet);
			}
			catch (System.Exception ex)
			{
				DBLogs.WriteErrLog(2, "<Execute sql table error>" + ex.Message + "\r\n" + "(Query : " + Query + ")");
				Results = false;
			}
			finally
			{
				//  Close DB Connection
				DBconn.Close();
			}
			return Results;
		}

		//	Function For Executing SQL Image
		public bool ExecuteSQLImage(string Query, ref MemoryStream Image)
		{
			System.Data.SqlClient.SqlCommand DBcmd;
			System.Data.SqlClient.SqlDataReader DBData = null;
			bool bcon = true;
			byte[] FaceImg;
			if (OpenSQLConn())
			{
				try
				{
					DBcmd = new System.Data.SqlClient.SqlCommand(Query, DBconn);
					DBcmd.CommandTimeout = 0;
					DBData = DBcmd.ExecuteReader();
					if (DBData.Read())
					{
						// Only the first column of the first row is read, and it must hold binary
						// data. A NULL or another type makes the cast throw, and the method then
						// logs the error and returns false.
						FaceImg = (byte[])DBData[0];
						Image = new MemoryStream(FaceImg);
					}
					else
					{
						// When no row comes back, Image is null but the method still returns true,
						// so callers must check Image as well as the result.
						Image = null;
					}
				}
				catch (System.Exception ex)
				{
					DBLogs.WriteErrLog(2, "<Execute sql image error>" + ex.Message + "\r\n" + "(Query : " + Query + ")");
					bcon = false;
				}
				finally
				{
					if (DBData != null)
					{
						DBData.Close();
					}
					CloseSQLConn();
				}
			}
			else
			{
				Image = null;
				bcon = false;
			}
			return bcon;
		}

		// Function for saving tenant photo to Database
		public bool SavePhotoToDB(string Query, string ImageName, byte[] Image)
		{
			System.Data.SqlClient.SqlCommand DBcmd;
			bool bcon = true;
			// Error handler
			try
			{
				if (OpenSQLConn())
				{
					DBcmd = new System.Data.SqlClient.SqlCommand(Query, DBconn);
					DBcmd.CommandTimeout = 0;

					// Query must refer to @PhotoTag and @Photo. The tag is sent as nchar(25), a
					// fixed-length Unicode value, and the bytes go as an image value.
					DBcmd.Parameters.Add(new SqlParameter("@PhotoTag", SqlDbType.NChar, 25)).Value = ImageName;
					DBcmd.Parameters.Add(new SqlParameter("@Photo", SqlDbType.Image)).Value = Image;
					DBcmd.ExecuteNonQuery();
				}
				else
				{
					bcon = false;
				}
			}
			catch (System.Exception ex)
			{
				DBLogs.WriteErrLog(2, "<Save photo image error>" + ex.Message + "\r\n" + "(Query : " + Query + ")");
				bcon = false;
			}
			finally
			{
				CloseSQLConn();
			}
			return bcon;
		}

		//	Function For Saving Map To Database
		public bool SaveMapToDB(string Query, string MapTag, string MapDescription, byte[] Map)
		{
			System.Data.SqlClient.SqlCommand DBcmd;
			bool bcon = true;
			// Error handler
			try
			{
				if (OpenSQLConn())
				{
					DBcmd = new System.Data.SqlClient.SqlCommand(Query, DBconn);
					DBcmd.CommandTimeout = 0;

					// Query must refer to @FlrPlanTag, @FlrPlanDesc and @FlrPlanMap. Tag and
					// description are sent as fixed-length non-Unicode char values of 25 and 255
					// characters.
					DBcmd.Parameters.Add(new SqlParameter("@FlrPlanTag", SqlDbType.Char, 25)).Value = MapTag;
					DBcmd.Parameters.Add(new SqlParameter("@FlrPlanDesc", SqlDbType.Char, 255)).Value = MapDescription;
					DBcmd.Parameters.Add(new SqlParameter("@FlrPlanMap", SqlDbType.Image)).Value = Map;
					DBcmd.ExecuteNonQuery();
				}
				else
				{
					bcon = false;
				}
			}
			catch (System.Exception ex)
			{
				DBLogs.WriteErrLog(2, "<Save map image error>" + ex.Message + "\r\n" + "(Query : " + Query + ")");
				bcon = false;
			}
			finally
			{
				CloseSQLConn();
			}
			return bcon;
		}

		/// <summary>
		/// Runs sCmd on a new connection and returns a boxed bool rather than a bool. Exceptions
		/// are swallowed without being logged and give false.
		/// </summary>
		public object CreateDropTable(string sCmd)
		{
			System.Data.SqlClient.SqlCommand lDBCmd;
			if (OpenSQLConn())
			{
				lDBCmd = new System.Data.SqlClient.SqlCommand(sCmd, DBconn);
				try
				{
					if (~lDBCmd.ExecuteNonQuery() != 0)
					{
						return false;
					}

					return true;
				}
				catch (System.Exception)
				{
					return false;
				}
				finally
				{
					CloseSQLConn();
				}
			}

			// Reached only when the connection could not be opened.
			return false;
		}
		//		Special for .net, counter part of dispose of VB6
		public void Close()
		{
			typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
		}
    }
}
