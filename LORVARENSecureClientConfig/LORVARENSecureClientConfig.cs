/*
 * Keeps client settings in one XML file, ClientConfig.xml, inside a folder path the caller passes
 * in, by serializing a LORVARENCliParam object with XmlSerializer. CreateConfigFile writes a new
 * file of defaults, LoadConfigParam reads it back, and SaveConfigParams rewrites the whole file
 * from explicit values. Each single-setting Save method loads the file, changes one property and
 * passes every property back through SaveConfigParams. So the file must already exist and parse,
 * or the method returns false without writing. Reads report failure by logging and returning null,
 * while writes log and rethrow.
 */
using System;
using System.Xml.Serialization;
using System.IO;
using clsLogs;

/// <summary>
/// Holds no settings in memory between calls; every public method works directly on the file named
/// by its path argument, so two instances pointed at the same folder see each other's writes.
/// </summary>
public class LORVARENSecureClientConfig
{
    /// <summary>
    /// Appended to the caller's path by plain string concatenation, bringing its own leading
    /// backslash, so a path of C:\App yields C:\App\ClientConfig.xml.
    /// </summary>
    const string FileName = @"\ClientConfig.xml";
    /// <summary>
    /// Receives every caught exception message, prefixed with the class and method name, before the
    /// method either returns null or rethrows.
    /// </summary>
    private clsLogs.clsLogs LogWriter; //LORVAREN Log Writer Class

    public LORVARENSecureClientConfig()
    {
        LogWriter = new clsLogs.clsLogs();
    }
    /// <summary>Create Config File Containing Configuration Parameters</summary>
    /// <LORVARENFilePath>File Path Portion of the Configuration File Name (With "\")</LORVARENFilePath>
    public bool CreateConfigFile(string LORVARENFilePath)
    {

        //Create Serializer Class, LORVARENCliParam is the Object Type being serialized
        LORVARENCliParam LORVARENParam = new LORVARENCliParam();
        //Assign Default Values
        LORVARENParam.VelraVikServerIP = "127.0.0.1";
        // These defaults are repeated in DefaultSettings; changing one here without the other
        // makes the two reset paths disagree.
        LORVARENParam.VelraVikSQLPath = @"(local)\SQLEXPRESS";
        LORVARENParam.LORVARENInitialStartup = true;
        LORVARENParam.LORVARENIndividualCardColor = false;
        LORVARENParam.MaxReconnect = 3;
        LORVARENParam.ReconnectDelay = 10;
        // The device switches are stored as ints where 0 means off; the property setters turn any
        // nonzero value into on.
        LORVARENParam.EnableMyCardReader = 0;
        LORVARENParam.EnableCarParkIOBoard = 0;
        LORVARENParam.BuildingFloor = 1;

        // The serializer is built from the runtime type, so the XML layout follows the public
        // properties of LORVARENCliParam.
        XmlSerializer LORVARENXmlSerializer = new XmlSerializer(LORVARENParam.GetType());
        //Open File Stream
        FileStream LORVARENFilestream = null;
        // FileMode.Create overwrites an existing file, so any values already in it are replaced by
        // the defaults.
        try
        {
            LORVARENFilestream = new FileStream(LORVARENFilePath + FileName, FileMode.Create);
            //Call Serialize method to save LORVARENCliParam Class Object(configParam) into XML file
            LORVARENXmlSerializer.Serialize(LORVARENFilestream, LORVARENParam);
            LORVARENFilestream.Close();
            return true;
        }
        catch (System.Exception ex)
        {
            // The error is logged and then rethrown, so callers get the exception instead of a
            // false result; the method only ever returns true.
            LogWriter.WriteErrLog(0, "<Client Configuration Class : CreateConfigFile>" + ex.Message);
            throw ex;
        }
    }
    /// <summary>Load Configuration Parameters</summary>
    /// <LORVARENFilePath>File Path Portion of the Configuration File Name (With "\")</LORVARENFilePath>
    public LORVARENCliParam LoadConfigParam(string LORVARENFilePath)
    {
        // Declared outside the try so the catch can close a stream that opened before
        // deserialization failed.
        FileStream LORVARENFilestream = null;
        LORVARENCliParam LORVARENParam = new LORVARENCliParam();
        // Deserialize builds the object from the XML; elements missing from the file leave their
        // properties at the field defaults, null for strings, false and 0 for the rest.
        XmlSerializer LORVARENXmlSerializer = new XmlSerializer(LORVARENParam.GetType());
        //Open File Stream
        try
        {
            // FileMode.Open fails when the file does not exist, which lands in the catch and
            // yields null, the signal that every Save helper and DefaultSettings test for.
            LORVARENFilestream = new FileStream(LORVARENFilePath + FileName, FileMode.Open);
            //Call Deserialize method to convert XML file into LORVARENCliParam Class Object
            LORVARENParam = (LORVARENCliParam)LORVARENXmlSerializer.Deserialize(LORVARENFilestream);

            LORVARENFilestream.Close();
            return LORVARENParam;
        }
        catch (System.Exception ex)
        {
            if (LORVARENFilestream != null)
                LORVARENFilestream.Close();
            LogWriter.WriteErrLog(0, "<Client Configuration Class : LoadConfigParam>" + ex.Message);
            // A missing, locked or malformed file all look the same to callers: null, with the
            // reason only in the log.
            return null;

        }

    }

    /// <summary>Save Configuration Parameters</summary>
    /// <LORVARENFilePath>File Path Portion of the Configuration File Name (With "\")</LORVARENFilePath>
    public bool SaveConfigParams(string LORVARENFilePath, string ServerIP, string SQLPath, bool InitialStartup, bool IndividualCardColor, int MaxReconnect, int ReconnectDelay, bool EnableMyCardReader, bool EnableCarParkIOBoard, int BuildingFloor)
    {
        // Builds a complete new object from the arguments, so every setting is replaced; nothing
        // is merged with what the file already holds.
        LORVARENCliParam LORVARENParam = new LORVARENCliParam();

        LORVARENParam.VelraVikServerIP = ServerIP;
        LORVARENParam.VelraVikSQLPath = SQLPath;
        LORVARENParam.LORVARENInitialStartup = InitialStartup;
        LORVARENParam.LORVARENIndividualCardColor = IndividualCardColor;
        LORVARENParam.MaxReconnect = MaxReconnect;
        LORVARENParam.ReconnectDelay = ReconnectDelay;
        // Maps true to -1 and false to 0, matching what the property getter produces, so a round
        // trip through the file gives the same int.
        LORVARENParam.EnableMyCardReader = EnableMyCardReader ? -1 : 0;
        LORVARENParam.EnableCarParkIOBoard = EnableCarParkIOBoard ? -1 : 0;
        LORVARENParam.BuildingFloor = BuildingFloor;

        // Built per call from the runtime type; XmlSerializer needs the nested type to be public
        // with a parameterless constructor, which LORVARENCliParam has by default.
        XmlSerializer LORVARENXmlSerializer = new XmlSerializer(LORVARENParam.GetType());
        //Open File Stream
        FileStream LORVARENFilestream = null;
        try
        {
            // Overwrites the file in place; if serialization fails partway, the file can be left
            // partly written, and LoadConfigParam then returns null.
            LORVARENFilestream = new FileStream(LORVARENFilePath + FileName, FileMode.Create);
            //Call Serialize method to save LORVARENCliParam Class Object(configParam) into XML file
            LORVARENXmlSerializer.Serialize(LORVARENFilestream, LORVARENParam);
            LORVARENFilestream.Close();
            return true;
        }
        catch (System.Exception ex)
        {
            // Same log-and-rethrow pattern as CreateConfigFile, so a write failure escapes through
            // every helper that calls this method.
            LogWriter.WriteErrLog(0, "<Client Configuration Class : SaveConfigParam>" + ex.Message);
            throw ex;
        }
    }
    /// <summary>Save Server IP Address to Configuration Parameters</summary>
    /// <LORVARENFilePath>File Path Portion of the Configuration File Name (With "\")</LORVARENFilePath>
    /// <ServerIP>IP Address of LORVAREN Solutions Server</ServerIP>
    public bool SaveServerIP(string LORVARENFilePath, string ServerIP)
    {
        //Load Parameter
        LORVARENCliParam LORVARENParam = LoadConfigParam(LORVARENFilePath);
        // A null result means the file could not be read, and the helper gives up without creating
        // one; DefaultSettings is the path that creates a missing file.
        if (LORVARENParam == null)
            return false;
        //Change IP Address
        LORVARENParam.VelraVikServerIP = ServerIP;
        //Save Change
        return SaveConfigParams(LORVARENFilePath, LORVARENParam.VelraVikServerIP, LORVARENParam.VelraVikSQLPath
            , LORVARENParam.LORVARENInitialStartup, LORVARENParam.LORVARENIndividualCardColor, LORVARENParam.MaxReconnect, LORVARENParam.ReconnectDelay, LORVARENParam.EnableMyCardReader != 0, LORVARENParam.EnableCarParkIOBoard != 0, LORVARENParam.BuildingFloor);

    }
    /// <summary>Save LORVAREN Solutions SQL Path to Configuration Parameters</summary>
    /// <LORVARENFilePath>File Path Portion of the Configuration File Name (With "\")</LORVARENFilePath>
    /// <SQLPath>Path of LORVAREN Solutions Server</SQLPath>
    public bool SaveSQLPath(string LORVARENFilePath, string SQLPath)
    {
        //Load Parameter
        LORVARENCliParam LORVARENParam = LoadConfigParam(LORVARENFilePath);
        if (LORVARENParam == null)
            return false;
        //Change SQL Path
        LORVARENParam.VelraVikSQLPath = SQLPath;
        //Save Change
        return SaveConfigParams(LORVARENFilePath, LORVARENParam.VelraVikServerIP, LORVARENParam.VelraVikSQLPath
            , LORVARENParam.LORVARENInitialStartup, LORVARENParam.LORVARENIndividualCardColor, LORVARENParam.MaxReconnect, LORVARENParam.ReconnectDelay, LORVARENParam.EnableMyCardReader != 0, LORVARENParam.EnableCarParkIOBoard != 0, LORVARENParam.BuildingFloor);

    }

    /// <summary>
    /// Same load, change one field, save pattern as SaveServerIP; the two device flags are passed
    /// back as bools via != 0 so that SaveConfigParams can turn them into -1 or 0 again.
    /// </summary>
    public bool SaveIndividualCardColor(string LORVARENFilePath, bool IndividualCardColor)
    {
        //Load Parameter
        LORVARENCliParam LORVARENParam = LoadConfigParam(LORVARENFilePath);
        if (LORVARENParam == null)
            return false;
        //Change Option
        LORVARENParam.LORVARENIndividualCardColor = IndividualCardColor;
        //Save Change
        return SaveConfigParams(LORVARENFilePath, LORVARENParam.VelraVikServerIP, LORVARENParam.VelraVikSQLPath
            , LORVARENParam.LORVARENInitialStartup, LORVARENParam.LORVARENIndividualCardColor, LORVARENParam.MaxReconnect, LORVARENParam.ReconnectDelay, LORVARENParam.EnableMyCardReader != 0, LORVARENParam.EnableCarParkIOBoard != 0, LORVARENParam.BuildingFloor);

    }

    /// <summary>
    /// Stores the value as given; no range is checked, so 0 or negative counts reach the file
    /// unchanged.
    /// </summary>
    public bool SaveMaxReconnect(string LORVARENFilePath, int MaxReconnect)
    {
        //Load Parameter
        LORVARENCliParam LORVARENParam = LoadConfigParam(LORVARENFilePath);
        if (LORVARENParam == null)
            return false;
        //Change Option
        LORVARENParam.MaxReconnect = MaxReconnect;
        //Save Change
        return SaveConfigParams(LORVARENFilePath, LORVARENParam.VelraVikServerIP, LORVARENParam.VelraVikSQLPath
            , LORVARENParam.LORVARENInitialStartup, LORVARENParam.LORVARENIndividualCardColor, LORVARENParam.MaxReconnect, LORVARENParam.ReconnectDelay, LORVARENParam.EnableMyCardReader != 0, LORVARENParam.EnableCarParkIOBoard != 0, LORVARENParam.BuildingFloor);

    }
    /// <summary>
    /// Stores the delay as given with no range check; its unit is decided by whatever code reads
    /// it.
    /// </summary>
    public bool SaveReconnectDelay(string LORVARENFilePath, int ReconnectDelay)
    {
        //Load Parameter
        LORVARENCliParam LORVARENParam = LoadConfigParam(LORVARENFilePath);
        if (LORVARENParam == null)
            return false;
        //Change Option
        LORVARENParam.ReconnectDelay = ReconnectDelay;
        //Save Change
        return SaveConfigParams(LORVARENFilePath, LORVARENParam.VelraVikServerIP, LORVARENParam.VelraVikSQLPath
            , LORVARENParam.LORVARENInitialStartup, LORVARENParam.LORVARENIndividualCardColor, LORVARENParam.MaxReconnect, LORVARENParam.ReconnectDelay, LORVARENParam.EnableMyCardReader != 0, LORVARENParam.EnableCarParkIOBoard != 0, LORVARENParam.BuildingFloor);

    }

    /// <summary>
    /// Example: with the flag true the property is set to -1, then read back as -1 != 0, which is
    /// true, and SaveConfigParams writes -1 again.
    /// </summary>
    public bool SaveEnableMyCardReader(string LORVARENFilePath, bool EnableMyCardReader)
    {
        //Load Parameter
        LORVARENCliParam LORVARENParam = LoadConfigParam(LORVARENFilePath);
        if (LORVARENParam == null)
            return false;
        //Change Option
        LORVARENParam.EnableMyCardReader = EnableMyCardReader ? -1 : 0;
        //Save Change
        return SaveConfigParams(LORVARENFilePath, LORVARENParam.VelraVikServerIP, LORVARENParam.VelraVikSQLPath
            , LORVARENParam.LORVARENInitialStartup, LORVARENParam.LORVARENIndividualCardColor, LORVARENParam.MaxReconnect, LORVARENParam.ReconnectDelay, LORVARENParam.EnableMyCardReader != 0, LORVARENParam.EnableCarParkIOBoard != 0, LORVARENParam.BuildingFloor);

    }

    /// <summary>
    /// Works like SaveEnableMyCardReader but for the car park board flag; a file value of 5 loads
    /// as on and is written back as -1.
    /// </summary>
    public bool SaveEnableCarParkIOBoard(string LORVARENFilePath, bool EnableCarParkIOBoard)
    {
        //Load Parameter
        LORVARENCliParam LORVARENParam = LoadConfigParam(LORVARENFilePath);
        if (LORVARENParam == null)
            return false;
        //Change Option
        LORVARENParam.EnableCarParkIOBoard = EnableCarParkIOBoard ? -1 : 0;
        //Save Change
        return SaveConfigParams(LORVARENFilePath, LORVARENParam.VelraVikServerIP, LORVARENParam.VelraVikSQLPath
            , LORVARENParam.LORVARENInitialStartup, LORVARENParam.LORVARENIndividualCardColor, LORVARENParam.MaxReconnect, LORVARENParam.ReconnectDelay, LORVARENParam.EnableMyCardReader != 0, LORVARENParam.EnableCarParkIOBoard != 0, LORVARENParam.BuildingFloor);

    }

    /// <summary>
    /// Stores the floor number as given; like the other helpers it rewrites the whole file with
    /// every loaded value.
    /// </summary>
    public bool SaveBuildingFloor(string LORVARENFilePath, int BuildingFloor)
    {
        //Load Parameter
        LORVARENCliParam LORVARENParam = LoadConfigParam(LORVARENFilePath);
        if (LORVARENParam == null)
            return false;
        //Change Option
        LORVARENParam.BuildingFloor = BuildingFloor;
        //Save Change
        return SaveConfigParams(LORVARENFilePath, LORVARENParam.VelraVikServerIP, LORVARENParam.VelraVikSQLPath
            , LORVARENParam.LORVARENInitialStartup, LORVARENParam.LORVARENIndividualCardColor, LORVARENParam.MaxReconnect, LORVARENParam.ReconnectDelay, LORVARENParam.EnableMyCardReader != 0, LORVARENParam.EnableCarParkIOBoard != 0, LORVARENParam.BuildingFloor);

    }
    /// <summary>Restore to Default Settings</summary>
    /// <LORVARENFilePath>File Path Portion of the Configuration File Name (With "\")</LORVARENFilePath>
    public bool DefaultSettings(string LORVARENFilePath)
    {
        //Load Parameter
        LORVARENCliParam LORVARENParam = LoadConfigParam(LORVARENFilePath);
        // With no readable file, falls back to CreateConfigFile, which writes all defaults
        // including LORVARENInitialStartup as true.
        if (LORVARENParam == null)
            return CreateConfigFile(LORVARENFilePath);
        // Assign Default Values

        LORVARENParam.VelraVikServerIP = "127.0.0.1";
        // Unlike CreateConfigFile, this path does not set LORVARENInitialStartup, so the value
        // loaded from the file is saved unchanged.
        LORVARENParam.VelraVikSQLPath = @"(local)\SQLEXPRESS";
        LORVARENParam.LORVARENIndividualCardColor = false;
        LORVARENParam.MaxReconnect = 3;
        LORVARENParam.ReconnectDelay = 10;
        LORVARENParam.EnableMyCardReader = 0;
        LORVARENParam.EnableCarParkIOBoard = 0;
        LORVARENParam.BuildingFloor = 1;

        // Can throw if the write fails, since SaveConfigParams rethrows.
        return SaveConfigParams(LORVARENFilePath, LORVARENParam.VelraVikServerIP, LORVARENParam.VelraVikSQLPath
            , LORVARENParam.LORVARENInitialStartup, LORVARENParam.LORVARENIndividualCardColor, LORVARENParam.MaxReconnect, LORVARENParam.ReconnectDelay, LORVARENParam.EnableMyCardReader != 0, LORVARENParam.EnableCarParkIOBoard != 0, LORVARENParam.BuildingFloor);
    }

    /// <summary>
    /// Class Containing Configuration Parameters.
    /// Main purpose of this class is to be the "Serializable" Class
    /// </summary>
    public class LORVARENCliParam
    {
        /// <summary>
        /// The private field names differ from the public property names, and only the properties
        /// are serialized, so the XML element names are VelraVikServerIP and the rest. Renaming a
        /// property stops existing files from supplying that setting, which then loads as its
        /// default.
        /// </summary>
        private string _LORVARENServerIP;
        private string _ITGSQLPath;
        private bool _LORVARENInitialStartup;


        private bool _LORVARENIndColorCard;

        private int _MaxReconnect;
        private int _ReconnectDelay;

        /// <summary>
        /// Held as bools but exposed as ints through EnableMyCardReader and EnableCarParkIOBoard,
        /// so the XML carries -1 or 0 rather than true or false.
        /// </summary>
        private bool _EnableMyCardReader;
        private bool _EnableCarParkIOBoard;
        private int _BuildingFloor;

        public string VelraVikServerIP
        {
            get { return _LORVARENServerIP; }
            set { _LORVARENServerIP = value; }
        }
        public string VelraVikSQLPath
        {
            get { return _ITGSQLPath; }
            set { _ITGSQLPath = value; }
        }
        public bool LORVARENInitialStartup
        {
            get { return _LORVARENInitialStartup; }
            set { _LORVARENInitialStartup = value; }
        }
        public bool LORVARENIndividualCardColor
        {
            get { return _LORVARENIndColorCard; }
            set { _LORVARENIndColorCard = value; }
        }
        public int MaxReconnect
        {
            get { return _MaxReconnect; }
            set { _MaxReconnect = value; }
        }
        public int ReconnectDelay
        {
            get { return _ReconnectDelay; }
            set { _ReconnectDelay = value; }
        }
        public int EnableMyCardReader
        {
            get { return _EnableMyCardReader ? -1 : 0; }
            // Any nonzero value counts as on, so 1, -1 and 5 all load as enabled and read back as
            // -1.
            set { _EnableMyCardReader = value != 0; }
        }
        public int EnableCarParkIOBoard
        {
            get { return _EnableCarParkIOBoard ? -1 : 0; }
            set { _EnableCarParkIOBoard = value != 0; }
        }
        /// <summary>
        /// XmlSerializer needs a public get and set on each property to both write and read its
        /// value; a read-only property would be skipped.
        /// </summary>
        public int BuildingFloor
        {
            get { return _BuildingFloor; }
            set { _BuildingFloor = value; }
        }

    }
}
