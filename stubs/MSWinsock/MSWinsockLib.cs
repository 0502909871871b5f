// Stands in for the MSWinsockLib type library of the MS Winsock ActiveX control: the state values the parts compare CtlState with.
namespace MSWinsockLib
{
    public enum StateConstants
    {
        sckClosed = 0,
        sckOpen = 1,
        sckListening = 2,
        sckConnectionPending = 3,
        sckResolvingHost = 4,
        sckHostResolved = 5,
        sckConnecting = 6,
        sckConnected = 7,
        sckClosing = 8,
        sckError = 9
    }
}
