namespace Screenweights_Calibration
{
    /// <summary>
    /// Imported by allnfo.cs with "using static"; this program reads none of its members.
    /// </summary>
    public static class all_CLS
    {
    }
}
