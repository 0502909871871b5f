/*
 * Reports how many whole seconds have passed since the last user input by calling the Win32
 * GetLastInputInfo function and subtracting its tick stamp from Environment.TickCount. One struct
 * is reused across calls, and any error is logged and reported as zero.
 */
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Runtime.InteropServices;

public class GetLastInputTime
{
    private int idletime;
    private LASTINPUTINFO lastInputInf;
    private clsLogs.clsLogs LOG;

    [DllImport("user32.dll", EntryPoint = "GetLastInputInfo")]
    public static extern bool GetLastInputInfo(ref LASTINPUTINFO plii);

    public GetLastInputTime()
    {
        lastInputInf = new LASTINPUTINFO();
        LOG = new clsLogs.clsLogs();
    }

    public struct LASTINPUTINFO
    {
        [MarshalAs(UnmanagedType.U4)] public int cbSize;
        [MarshalAs(UnmanagedType.U4)] public int dwTime;
    }

    public int GetIdleSeconds()
    {
        int returnValue = 0;
        try
        {
            idletime = 0;
            // The API requires cbSize set to the struct size, which is 8 bytes, before each call.
            lastInputInf.cbSize = Marshal.SizeOf((object)lastInputInf);
            lastInputInf.dwTime = 0;
            if (GetLastInputInfo(ref lastInputInf))
            {
                // Both values are in milliseconds, e.g. 125400 - 120000 gives 5400.
                idletime = checked(Environment.TickCount - lastInputInf.dwTime);
            }
            if (idletime > 0)
            {
                // Rounds to the nearest second, so 5400 ms gives 5.
                return checked((int)Math.Round(idletime / 1000.0d));
            }
            else
            {
                return 0;
            }
        }
        catch (Exception ex)
        {
            // Exceptions, including overflow from the checked arithmetic, are logged and yield 0.
            ProjectData.SetProjectError(ex);
            LOG.WriteErrLog(0, "GetLastInputTime - GetLastInputTime() : " + ex.Message);
            returnValue = 0;
            ProjectData.ClearProjectError();
        }

        return returnValue;
    }

    public void Close()
    {
    }
}
