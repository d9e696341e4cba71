/*
 * Holds one record as settable string properties plus an array of sprwhlslgrddata rows, with no
 * logic of its own; the static import lets that row type, declared inside all_CLS, be named
 * without qualification.
 */
using static Screenweights_Calibration.all_CLS;

namespace RALSANOR.allclassfile
{
    public class allnfo
    {
        public string prdsrno { get; set; }
        public string brndid { get; set; }
        public string series { get; set; }

        public string sbseries { get; set; }
        public string model { get; set; }
        public string lotno { get; set; }
        public string ktsrno { get; set; }
        public string itmno { get; set; }
        public string catgry { get; set; }
        public string status { get; set; }
        public string frmnm { get; set; }
        public string act { get; set; }
        public string finid { get; set; }
        public string brid { get; set; }
        public string Compid { get; set; }
        public string byuser { get; set; }
        public string slscdetxt { get; set; }
        public string id { get; set; }
        public string dt { get; set; }
        /// <summary>
        /// Starts as null because it has no initializer, so callers must assign it before indexing
        /// or enumerating it.
        /// </summary>
        public sprwhlslgrddata[] sprwhlslgrddata { get; set; }
    }
}
