using System.Collections.Generic;

namespace RALSANOR
{
    public class LoginResponse
    {
        // Properties
        public int Status { get; set; }
        /// <summary>
        /// Null when the reply omits Data; check before reading it.
        /// </summary>
        public List<Data> Data { get; set; }  // List of Data objects
        public string Message { get; set; }
    }
}
