/*
 * Holds one record of login-related values as plain auto-properties with no logic, validation or
 * defaults; LoginResponse carries a list of these alongside a numeric status and a message. Every
 * property stays null until a caller or deserializer sets it.
 */
namespace RALSANOR
{
    public class Data
    {
        /// <summary>
        /// Ids, dates, flags and counts below are all kept as strings, so the caller must parse
        /// them before any comparison or arithmetic.
        /// </summary>
        public string CompId { get; set; }
        public string Compnme { get; set; }
        public string FinaYr { get; set; }
        public string finid { get; set; }
        public string byuser { get; set; }
        public string UserName { get; set; }
        public string EmpNo { get; set; }
        public string Empname { get; set; }
        public string BrancName { get; set; }
        public string brid { get; set; }
        /// <summary>
        /// C# names are case-sensitive, so this and userexpirydt further down are two independent
        /// properties; setting one leaves the other unchanged.
        /// </summary>
        public string UserExpirydt { get; set; }
        public string GroupID { get; set; }
        public string GroupName { get; set; }
        public string grplvl { get; set; }
        public string EditionID { get; set; }
        public string EditionName { get; set; }
        public string Finyrfrmdte { get; set; }
        public string Finyrtodte { get; set; }
        /// <summary>
        /// The type is string, so any image data is held as text and this class does no conversion.
        /// </summary>
        public string EmpImgBytes { get; set; }
        public string EmpLedId { get; set; }
        public string SwapStatus { get; set; }
        /// <summary>
        /// Typed object, unlike SwapStatus, so readers must check the runtime type before casting;
        /// whcompid below works the same way.
        /// </summary>
        public object SwapState { get; set; }
        public string rowid { get; set; }
        public string actsave { get; set; }
        public string actupdt { get; set; }
        public string actsrch { get; set; }
        public string actreset { get; set; }
        public string actdel { get; set; }
        public string actprint { get; set; }
        public string lftpnl { get; set; }
        public string hedr { get; set; }
        public string comgstno { get; set; }
        public string comadrs { get; set; }
        public string compincde { get; set; }
        public string finfrmdt { get; set; }
        public string fintodt { get; set; }
        public  string appid { get; set; }
        public object whcompid { get; set; }
        public string state { get; set; }
        public string usrtyp { get; set; }
        public string pay { get; set; }
        public string cokrowids { get; set; }
        public string hdnurl { get; set; }
        public string dvcnm { get; set; }
        public string gstno { get; set; }
        public string statcde { get; set; }
        public string Address { get; set; }
        public string pincde { get; set; }
        public string frmtime { get; set; }
        public string totime { get; set; }
        public string userexpirydt { get; set; }
        public string industryid { get; set; }
        public string INDUSTRY { get; set; }
        public string TrialDays { get; set; }
        public string Renew { get; set; }
        public string EmailId { get; set; }
    }
}
