/*
 * Reads the archive (history) table of an archived class and turns each object's version rows into
 * JTX change records, each tagged with the job session that wrote it. GetChangesFromDates builds a
 * where clause from a list of moments and passes it to GetChangesFromWhereClause. That method
 * groups archive rows by ObjectID and from date, and collects every from and to date it sees. It
 * then looks those dates up in JTX_HISTORY_SESSIONS, unless the caller supplies its own
 * date-to-session map. Finally it walks each object's versions in date order and emits insert,
 * update and delete changes wherever a date matches a session; the query helpers format
 * DBMS-specific date literals for both workspaces.
 */
using System;
using System.Collections.Generic;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX.Utilities;

namespace ESRI.ArcGIS.JTX.GDBHistoryTransactionTools
{
    /// <summary>
    /// One JTX_HISTORY_SESSIONS row: the job, the user and the data workspace id recorded against a
    /// single archive moment, which is used as its dictionary key.
    /// </summary>
    public class JobSessionRecord
    {
        public int JobID;
        public DateTime ArchiveTime;
        public string LoggedBy;
        public string DatabaseID;
    }

    public class GDBHistoryTransactionHelper
    {
        #region Changes

        #region AGS Query Helpers
        /// <summary>
        /// Both the data workspace and the JTX workspace go through this; the cast throws
        /// InvalidCastException for a workspace that does not implement IDatabaseConnectionInfo2.
        /// </summary>
        internal static esriConnectionDBMS GetDBType(IWorkspace ws)
        {
            return ((IDatabaseConnectionInfo2)ws).ConnectionDBMS;
        }

        /// <summary>
        /// SQL Server gets a bare quoted literal for the 9999-12-30 date; every other DBMS goes
        /// through GenerateDate with that date at midnight.
        /// </summary>
        private static string GenerateNullDate(esriConnectionDBMS dbType)
        {
            if (dbType == esriConnectionDBMS.esriDBMS_SQLServer)
            {
                return "'9999-12-30'";
            }
            return GenerateDate(dbType, new DateTime(9999, 12, 30));
        }

        /// <summary>
        /// Formats the date with the shared query date and time formats, then wraps it in the
        /// literal syntax of the given DBMS: quotes for SQL Server and PostgreSQL, TO_DATE with the
        /// Oracle format string, and date(...) for Informix and DB2. Any other DBMS yields an empty
        /// string, so a clause built from it has no value where the date should be.
        /// </summary>
        public static string GenerateDate(esriConnectionDBMS dbType, DateTime dt)
        {
            string dateString = dt.ToString(Constants.QUERY_SHORT_DATE_FORMAT + " " + Constants.QUERY_SHORT_TIME_FORMAT);
            switch (dbType)
            {
                case esriConnectionDBMS.esriDBMS_SQLServer:
                case esriConnectionDBMS.esriDBMS_PostgreSQL:
                    return "'" + dateString + "'";
                case esriConnectionDBMS.esriDBMS_Oracle:
                    return string.Format("TO_DATE('{0}', '{1}')", dateString, Constants.OracleDateFormatString);
                case esriConnectionDBMS.esriDBMS_Informix:
                case esriConnectionDBMS.esriDBMS_DB2:
                    return "date('" + dateString + "')";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Half-open range: the lower bound is exclusive and the upper bound inclusive, so
        /// consecutive ranges that share an endpoint never select the same row twice.
        /// </summary>
        private static string GenerateBetweenClause(string field, DateTime from, DateTime to, esriConnectionDBMS dbType)
        {
            return field + " > " + GenerateDate(dbType, from) + " AND " + field + " <= " + GenerateDate(dbType, to);
        }

        /// <summary>
        /// One archive version of an object; row is held after the cursor moves on, which works
        /// because the cursor is opened with recycling off. active is set when the to date reaches
        /// Globals.ROUGH_NULL_DATE_TIME.
        /// </summary>
        private class FeatureRecord
        {
            public IRow row;
            public bool active;
            public DateTime from;
            public DateTime to;
        }

        /// <summary>
        /// Versions of one object keyed by their from date; a second version with the same from
        /// date makes Add throw.
        /// </summary>
        private class FeatureRecordMap : Dictionary<DateTime, FeatureRecord> { }
        private class FeatureRecordsByOID : Dictionary<int, FeatureRecordMap> { }

        /// <summary>
        /// Builds "field IN (d1,d2,...)" with each date formatted for dbType. An empty list gives
        /// "field IN (NULL)", which matches no row, so the query still parses and returns nothing.
        /// </summary>
        private static string GenerateDateClause(string field, List<DateTime> dates, esriConnectionDBMS dbType)
        {
            string whereClause = field;

            whereClause += " IN (";
            if (dates.Count == 0)
            {
                whereClause += "NULL";
            }
            for (int i = 0; i < dates.Count; i++)
            {
                if (i != 0)
                {
                    whereClause += ",";
                }

                whereClause += GenerateDate(dbType, dates[i]);
            }

            whereClause += ")";

            return whereClause;
        }

        /// <summary>
        /// Selects every archive row of any object that started or ended a version at one of the
        /// dates. For example, if OID 12 was edited at 10:00, all of its versions are returned, not
        /// only the one dated 10:00, so the caller can pair each version with its neighbours.
        /// </summary>
        private static string GenerateChangeWhereClause(string oidField, IArchiveRegistrationInfo regInfo, List<DateTime> dates, esriConnectionDBMS dbType)
        {
            string fromField = regInfo.FromFieldName;
            string toField = regInfo.ToFieldName;

            return oidField + " IN (SELECT " + oidField + " FROM " + regInfo.ArchiveTableName + " WHERE " +
                "(" + GenerateDateClause(fromField, dates, dbType) + ") OR (" +
                GenerateDateClause(toField, dates, dbType) + "))";
        }
        #endregion

        /// <summary>
        /// Early returns leave jobRecords null and return an empty change set when the class is not
        /// archiving or has no archive table. When jobDates is supplied it is used as given;
        /// otherwise it is built from the session table, and it is returned in jobRecords either
        /// way.
        /// </summary>
        public static IJTXChangeSet GetChangesFromWhereClause(IJTXDatabase db, string databaseID, IObjectClass dataset, string whereClause, Dictionary<DateTime, JobSessionRecord> jobDates, out List<JobSessionRecord> jobRecords)
        {
            db.LogMessage(5, 500, "GetChangesFromWhereClause");
            jobRecords = null;
            IArchivableObject archivableDataset = ((IArchivableObject)dataset);
            IJTXChangeSet changes = new JTXChangeSet();

            if (!archivableDataset.IsArchiving)
            {
                db.LogMessage(5, 500,
                    "GetChangesFromWhereClause: Dataset " + dataset.AliasName + "is not registered for archiving");
                return changes;
            }

            IArchivableClass archivableClass = (IArchivableClass)dataset;
            ITable archiveTable = archivableClass.Archive;
            if (archiveTable == null)
            {
                db.LogMessage(5, 500, "GetChangesFromWhereClause: Can not get archive table");
                return changes;
            }

            IArchiveRegistrationInfo regInfo = archivableClass.ArchiveRegistrationInfo;

            IDataset classDataset = (IDataset)dataset;
            esriConnectionDBMS dbType = GetDBType(classDataset.Workspace);

            IQueryFilter qFilter = new QueryFilter();
            qFilter.WhereClause = whereClause;
            db.LogMessage(5, 500, "GetChangesFromWhereClause: Querying archive table for records");
            // Recycling is off so each NextRow returns a distinct row object; the rows are stored
            // in FeatureRecords and read again after the loop.
            ICursor cursor = archiveTable.Search(qFilter, false);
            db.LogMessage(5, 500, "GetChangesFromWhereClause: Done executing query");

            // Group archive records by ObjectID
            FeatureRecordsByOID featuresByOID = new FeatureRecordsByOID();

            string fromField = regInfo.FromFieldName;
            string toField = regInfo.ToFieldName;
            string dataOIDField = dataset.OIDFieldName;

            int fromFieldIndex = cursor.FindField(fromField);
            int toFieldIndex = cursor.FindField(toField);
            int archiveOIDIndex = cursor.FindField(dataOIDField);

            // Build a list of all the distinct Dates
            List<DateTime> dates = new List<DateTime>();

            IRow row;
            while ((row = cursor.NextRow()) != null)
            {
                // build a list of dates
                DateTime from = (DateTime)row.get_Value(fromFieldIndex);
                DateTime to = (DateTime)row.get_Value(toFieldIndex);

                // Collects each distinct from and to date; these become the ARCHIVE_TIME filter
                // for the session query below. The Contains check keeps the list free of
                // duplicates.
                if (!dates.Contains(from))
                    dates.Add(from);
                if (!dates.Contains(to))
                    dates.Add(to);

                int OID = (int)row.get_Value(archiveOIDIndex);
                bool active = false;
                if (to >= Globals.ROUGH_NULL_DATE_TIME)
                {
                    active = true;
                }

                FeatureRecord featureRecord = new FeatureRecord();
                featureRecord.active = active;
                featureRecord.row = row;
                featureRecord.from = from;
                featureRecord.to = to;

                // update the dictionary
                if (!featuresByOID.ContainsKey(OID))
                {
                    FeatureRecordMap map = new FeatureRecordMap();
                    featuresByOID.Add(OID, map);
                }
                // Throws if an OID already has a version with this from date, because
                // FeatureRecordMap is a Dictionary.
                featuresByOID[OID].Add(from, featureRecord);
            }

            // Releases the archive cursor before the variable is reused for the session query
            // cursor.
            if (System.Runtime.InteropServices.Marshal.IsComObject(cursor)) System.Runtime.InteropServices.Marshal.ReleaseComObject(cursor);

            // join with JTX Job tables to get Job information
            IJTXChangeFactory2 changeFactory = new JTXChangeFactory() as IJTXChangeFactory2;
            IWorkspace jtxWS = db.JTXWorkspace;

            // compose a query, join with HISTORY_SESSIONS
            db.LogMessage(5, 500, "GetChangesFromWhereClause: Querying JTX_HISTORY_SESSIONS tables for matching records");
            IFeatureWorkspace jtxFws = (IFeatureWorkspace)jtxWS;
            IQueryDef qDef = jtxFws.CreateQueryDef();
            qDef.Tables = db.QualifyDatasetName("JTX_HISTORY_SESSIONS");

            esriConnectionDBMS jtxDBType = GetDBType(jtxWS);
            // The JTX workspace may use a different DBMS from the data workspace, so the dates are
            // formatted for its type rather than the data's dbType.
            qDef.WhereClause = GenerateDateClause("ARCHIVE_TIME", dates, jtxDBType);

            // update the field list to limit records returned
            qDef.SubFields = "ARCHIVE_TIME,JTX_HISTORY_SESSIONS.JOB_ID,LOGGED_BY,DATA_WS_ID";

            // search result
            db.LogMessage(6, 500, "GetChangesFromWhereClause: Where clause = " + qDef.WhereClause);
            cursor = qDef.Evaluate();

            // update the "Job Dates" array with these values
            Dictionary<DateTime, JobSessionRecord> jobDatesMap = jobDates;

            if (jobDatesMap == null)
            {
                db.LogMessage(5, 500, "GetChangesFromWhereClause: Building JobSessionRecords");
                // caller did not provide a job dates map, so create one, and put this query's data into it
                jobDatesMap = new Dictionary<DateTime, JobSessionRecord>();
                // The job id index is looked up under its table-qualified name, matching how it is
                // listed in SubFields.
                int dateIndex = cursor.FindField("ARCHIVE_TIME");
                int jobIndex = cursor.FindField("JTX_HISTORY_SESSIONS.JOB_ID");
                int userIndex = cursor.FindField("LOGGED_BY");
                int dbIDIndex = cursor.FindField("DATA_WS_ID");

                while ((row = cursor.NextRow()) != null)
                {
                    DateTime d = (DateTime)row.get_Value(dateIndex);
                    int jobID = (int)row.get_Value(jobIndex);
                    string user = (string)row.get_Value(userIndex);
                    string dbID = (string)row.get_Value(dbIDIndex);
                    JobSessionRecord r = new JobSessionRecord();
                    r.JobID = jobID;
                    r.ArchiveTime = d;
                    r.LoggedBy = user;
                    r.DatabaseID = dbID;
                    // Throws ArgumentException if two session rows share an ARCHIVE_TIME.
                    jobDatesMap.Add(d, r);
                }
                // release the cursor
                if (System.Runtime.InteropServices.Marshal.IsComObject(cursor)) System.Runtime.InteropServices.Marshal.ReleaseComObject(cursor);
            }
            db.LogMessage(5, 500, "GetChangesFromWhereClause: Done building JobSessionRecords");

            // A flat list of known session times, used by the Contains checks in the loop below.
            DateTime[] dateArray = new DateTime[jobDatesMap.Keys.Count];
            jobDatesMap.Keys.CopyTo(dateArray, 0);
            List<DateTime> dateList = new List<DateTime>(dateArray);

            // loop through the featuresByOID map to build a change list
            db.LogMessage(5, 500, "GetChangesFromWhereClause: Building Changes");
            foreach (int OID in featuresByOID.Keys)
            {
                FeatureRecordMap featureMap = featuresByOID[OID];

                // build an ordered list of the records
                DateTime[] dateKeys = new DateTime[featureMap.Keys.Count];
                featureMap.Keys.CopyTo(dateKeys, 0);

                // SortedList orders the object's versions by from date so that index i and i + 1
                // are chronologically adjacent versions.
                SortedList<DateTime, DateTime> list = new SortedList<DateTime, DateTime>();
                for (int i = 0; i < dateKeys.Length; i++)
                {
                    list.Add(dateKeys[i], dateKeys[i]);
                }

                // Example: versions from t1 (to t2) and from t2 (to t3), with t1, t2 and t3 all
                // session times. At i = 0, t1 gives an insert and t2 gives an update pair; at i =
                // 1 the last version's to date t3 gives a delete, provided t3 does not exceed
                // Globals.ROUGH_NULL_DATE_TIME.
                for (int i = 0; i < list.Count; i++)
                {
                    DateTime c = list.Keys[i];
                    bool firstRecord = (i == 0);
                    bool lastRecord = (i == list.Count - 1);

                    DateTime from = featureMap[c].from;
                    DateTime to = featureMap[c].to;

                    // An insert is emitted only for the earliest version and only when its from
                    // date is a known session time; it carries no old row and the version's row as
                    // the new row.
                    if (firstRecord && dateList.Contains(c))
                    {
                        // build a creation record
                        IRow currentRow = featureMap[c].row;
                        int jobID = -1;
                        string dbID = "";
                        string user = "";
                        if (dateList.Contains(c))
                        {
                            jobID = jobDatesMap[c].JobID;
                            dbID = jobDatesMap[c].DatabaseID;
                            user = jobDatesMap[c].LoggedBy;
                        }
                        IJTXChange change = changeFactory.CreateFromRows2(db,
                            jobID, dbID, classDataset, dataOIDField, jtxTransactionType.jtxTransactionTypeInsert,
                            c, null, currentRow, user);
                        changes.Add(change);
                    }

                    IRow detailRecord = featureMap[c].row;
                    // The last version ends in a delete when its to date is not past
                    // Globals.ROUGH_NULL_DATE_TIME; the change is dated at that to date and
                    // carries the version as the old row with no new row. When the date is not a
                    // known session time, nothing is emitted.
                    if (lastRecord && to <= Globals.ROUGH_NULL_DATE_TIME)
                    {
                        if (dateList.Contains(to))
                        {
                            int jobID = -1;
                            string dbID = "";
                            string user = "";

                            if (jobDatesMap.ContainsKey(to))
                            {
                                jobID = jobDatesMap[to].JobID;
                                dbID = jobDatesMap[to].DatabaseID;
                                user = jobDatesMap[to].LoggedBy;
                            }
                            IJTXChange change = changeFactory.CreateFromRows2(db,
                                jobID, dbID, classDataset, dataOIDField, jtxTransactionType.jtxTransactionTypeDelete,
                                to, detailRecord, null, user);
                            changes.Add(change);
                        }
                    }
                    else if (!lastRecord)
                    {
                        // Between two adjacent versions, the change belongs to the session at the
                        // later version's from date. Both UpdateOld and UpdateNew receive the same
                        // old and new rows and the same job details; only the transaction type
                        // differs.
                        IRow nextDetailRecord = featureMap[(list.Keys[i + 1])].row;
                        if (dateList.Contains(list.Keys[i + 1]))
                        {
                            int jobID = -1;
                            string dbID = "";
                            string user = "";
                            if (jobDatesMap.ContainsKey(list.Keys[i + 1]))
                            {
                                jobID = jobDatesMap[list.Keys[i + 1]].JobID;
                                dbID = jobDatesMap[list.Keys[i + 1]].DatabaseID;
                                user = jobDatesMap[list.Keys[i + 1]].LoggedBy;
                            }

                            IJTXChange change = changeFactory.CreateFromRows2(db,
                                jobID, dbID, classDataset, dataOIDField, jtxTransactionType.jtxTransactionTypeUpdateOld,
                                list.Keys[i + 1], detailRecord, nextDetailRecord, user);
                            changes.Add(change);

                            IJTXChange change2 = changeFactory.CreateFromRows2(db,
                                jobID, dbID, classDataset, dataOIDField, jtxTransactionType.jtxTransactionTypeUpdateNew,
                                list.Keys[i + 1], detailRecord, nextDetailRecord, user);
                            changes.Add(change2);
                        }
                    }
                }
            }

            if (jobDatesMap != null)
            {
                // Copies the session map values, so jobRecords holds every session the map
                // contained, including ones with no matching change.
                jobRecords = new List<JobSessionRecord>(jobDatesMap.Values);
            }
            db.LogMessage(5, 500, "~GetChangesFromWhereClause");
            return changes;
        }

        /// <summary>
        /// Passes a null map, so the session lookup is always done from JTX_HISTORY_SESSIONS.
        /// </summary>
        public static IJTXChangeSet GetChangesFromDates(IJTXDatabase db, string databaseID, IObjectClass dataset,
            List<DateTime> dates, out List<JobSessionRecord> jobRecords)
        {
            return GetChangesFromDates(db, databaseID, dataset, dates, null, out jobRecords);
        }

        /// <summary>
        /// Applies the same archiving and archive-table checks before building the clause, and
        /// returns an empty set with null jobRecords if either fails. The clause is formatted for
        /// the data workspace's DBMS; the delegate repeats these checks.
        /// </summary>
        public static IJTXChangeSet GetChangesFromDates(IJTXDatabase db, string databaseID, IObjectClass dataset,
            List<DateTime> dates, Dictionary<DateTime, JobSessionRecord> jobDates, out List<JobSessionRecord> jobRecords)
        {
            jobRecords = null;
            IJTXChangeSet changes = new JTXChangeSet();

            IArchivableObject archivableDataset = ((IArchivableObject)dataset);
            if (!archivableDataset.IsArchiving)
            {
                db.LogMessage(5, 500, "GetChangesFromDates: Dataset " + dataset.AliasName + "is not registered for archiving");
                return changes;
            }

            IArchivableClass archivableClass = (IArchivableClass)dataset;
            ITable archiveTable = archivableClass.Archive;
            if (archiveTable == null)
            {
                db.LogMessage(5, 500, "GetChangesFromDates: Can not get archive table");
                return changes;
            }

            IArchiveRegistrationInfo regInfo = archivableClass.ArchiveRegistrationInfo;

            IDataset classDataset = (IDataset)dataset;
            esriConnectionDBMS dbType = GetDBType(classDataset.Workspace);

            string whereClause = GenerateChangeWhereClause(dataset.OIDFieldName, regInfo, dates, dbType);
            db.LogMessage(6, 500, "GetChangesFromDates: Where clause = " + whereClause);

            return GetChangesFromWhereClause(db, databaseID, dataset, whereClause, jobDates, out jobRecords);
        }
        #endregion
    }
}
