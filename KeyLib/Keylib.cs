/*
 * Reads a licence dongle through SDKeyLib and turns what it holds into values for the caller.
 * RetrieveLicenseKey fills its ref parameters with a key ID picked from the application name on
 * the key, a licence count and a 16-character module flag string. When the key cannot be read, or
 * an error occurs, it fills them with demo defaults instead. CheckDongle reads the same user ID
 * and checks the name and number on the key.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

public class KeyLib
{

    const string MAppName = "MAIS Client-Server";
    const string MAppSEName = "MAIS Standalone";
    const string MAppSIName = "MAIS Single";
    const string MAppNameMySQL = "MAIS Client-Server MySQL";
    const string IAppOfficeName = "IMXcess Office";

    const string MAppSID = "ITGSW01";
    const string MAppSIDSingle = "ITGSW02";
    const string MAppSIDMySQL = "ITGSW03";
    const string MMsgTitle = "MAIS Server 2";
    const string IAppSIDOffice = "ITGSW04";



    /// <summary>
    /// The ?. on each use skips logging while this field is null.
    /// </summary>
    LogLib MLog = null;

    public void RetrieveLicenseKey(ref bool MValidKey, ref string MKeyID, ref string MLicense, ref string MModule, ref bool VisitorModule, ref bool MAISDemo)
    {
        SDKeyLib MSDKeyLib;
        string MLicenseTmp;
        string MModuleTmp;
        string MAppNameTmp;
        string MCustomerName;
        bool TReadModule;
        int i;

        Exception exc;
        try
        {
            MSDKeyLib = new SDKeyLib();
            MAppNameTmp = "";
            MLicenseTmp = "0";
            MModuleTmp = "";
            MCustomerName = "";

            // ReadUserID takes the licence number by ref, so the "0" string is converted to an int
            // for the call and back to a string afterwards.
            int MLicenseNo = Conversions.ToInteger(MLicenseTmp);
            bool MKeyRead = MSDKeyLib.ReadUserID(ref MCustomerName, ref MAppNameTmp, ref MLicenseNo);
            MLicenseTmp = Conversions.ToString(MLicenseNo);

            if (MKeyRead != false)
            {
                MValidKey = true;
                // check application
                if (Operators.CompareString(MAppNameTmp, MAppName, false) == 0)
                    MKeyID = MAppSID;
                else
                {
                    // The Single and Standalone names share one key ID. A name matching none of
                    // the checks leaves MKeyID as the caller passed it, while MValidKey stays
                    // true.
                    if (Operators.CompareString(MAppNameTmp, MAppSIName, false) == 0 | Operators.CompareString(MAppNameTmp, MAppSEName, false) == 0)
                        MKeyID = MAppSIDSingle;
                    else
                    {
                        if (Operators.CompareString(MAppNameTmp, MAppNameMySQL, false) == 0)
                            MKeyID = MAppSIDMySQL;
                        else
                        {
                            if (Operators.CompareString(MAppNameTmp, IAppOfficeName, false) == 0)
                                MKeyID = IAppSIDOffice;
                        }
                    }
                }

                MLicense = MLicenseTmp;

                TReadModule = false;
                // Adds one character per module index from 0 to 15, so the string is 16 characters
                // long. For example, if only modules 0 and 3 are present it gives
                // "1001000000000000" and sets VisitorModule true.
                for (i = 0; i <= 15; i++)
                {
                    MSDKeyLib.ReadSDModule(i, ref TReadModule);
                    if (TReadModule == true)
                    {
                        MModuleTmp = MModuleTmp + "1";
                        if (i == 3)
                            VisitorModule = true;
                    }
                    else
                    {
                        MModuleTmp = MModuleTmp + "0";
                        if (i == 3)
                            VisitorModule = false;
                    }
                }

                MModule = MModuleTmp;
                MAISDemo = false;
            }
            else
            {
                // A failed read gives the demo state: the client-server key ID, zero licences and
                // all module flags off.
                MValidKey = false;
                MKeyID = MAppSID;
                MLicense = "0";
                MModule = "0000000000000000";
                VisitorModule = false;
                MAISDemo = true;
            }
        }
        catch (Exception obj)
        {
            exc = obj;
            MLog?.WriteLog(LogLib.LogFileType.ErrorLog, "<KeyLib - RetrieveSoftwareKey : Error>" + exc.Message);
            // Unlike the failed-read branch, an exception also shows a message box before falling
            // back to the same demo values.
            Interaction.MsgBox("Retrieving License Key Failed", MsgBoxStyle.Exclamation, MMsgTitle);
            MValidKey = false;
            MKeyID = MAppSID;
            MLicense = "0";
            MModule = "0000000000000000";
            VisitorModule = false;
            MAISDemo = true;
        }

    }

    public bool CheckDongle(int License)
    {
        bool CheckDongleTmp;
        bool DongleOk;

        SDKeyLib KeyLib = new SDKeyLib();
        string UserNo;
        string UserId = "";
        UserNo = Conversions.ToString(0);
        string LicenseKey = "";
        bool ValidKey;

        CheckDongleTmp = true;
        DongleOk = false;
        Exception exc;
        try
        {
            int UserNoTmp = Conversions.ToInteger(UserNo);
            // ValidKey is true when the read fails, which clears CheckDongleTmp and skips the name
            // check, so DongleOk stays false.
            ValidKey = !KeyLib.ReadUserID(ref LicenseKey, ref UserId, ref UserNoTmp);
            UserNo = Conversions.ToString(UserNoTmp);
            if (ValidKey == true)
                CheckDongleTmp = false;
            if (CheckDongleTmp == true)
            {
                // Only the client-server, standalone and single names pass here.
                if (Operators.CompareString(UserId, MAppName, false) == 0 | Operators.CompareString(UserId, MAppSEName, false) == 0 | Operators.CompareString(UserId, MAppSIName, false) == 0)
                {
                    if (License == Conversions.ToDouble(UserNo))
                        DongleOk = true;
                    else
                    {
                        // A requested License of 5 passes whatever number the key holds. For
                        // example, License 5 with key number 2 returns true, but License 3 with
                        // key number 2 returns false.
                        if (License == 5)
                            DongleOk = true;
                    }
                }
            }
        }
        catch (Exception obj)
        {
            // An exception is logged without a message box, and DongleOk stays false.
            exc = obj;
            MLog?.WriteLog(LogLib.LogFileType.ErrorLog, "<KeyLib - CheckDongle : Error>" + exc.Message);
        }

        return DongleOk;

    }
}
