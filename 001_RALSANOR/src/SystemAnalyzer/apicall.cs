/*
 * Posts a JSON status request to a URL taken from application settings and turns the JSON reply
 * into a list of items, each holding srno and name strings. LoadStatusAsync builds the request
 * body from its arguments plus fixed fields, sends it, and deserializes the reply into
 * ApiResponse. Any failure shows a message box and returns null instead of throwing, so callers
 * must check for null.
 */
using System;
using System.Collections.Generic;
using System.Net.Http;
using System.Text;
using System.Threading.Tasks;
using Newtonsoft.Json;

namespace SystemAnalyzer
{
    public static class apicall
    {
        /// <summary>
        /// This is read again on every access, so a changed setting applies to the next call.
        /// </summary>
        private static string apiUrl => PROSCAN.Properties.Settings.Default.StatusUrl;

        public static async Task<ApiResponse> LoadStatusAsync(string frmnm, string frmtyp, string brid, string Compid, int sbtyp, string status = "")
        {
            using (var client = new HttpClient())
            {
                var requestData = new
                {
                    frmnm = frmnm,
                    frmtyp = frmtyp,
                    frmcd = "",
                    wflg = 1,
                    pgcd = "",
                    status = status,
                    sbtyp = sbtyp,
                    BrId = brid,
                    Compid = Compid
                };

                var jsonData = JsonConvert.SerializeObject(requestData);
                var content = new StringContent(jsonData, Encoding.UTF8, "application/json");

                try
                {
                    var response = await client.PostAsync(new Uri(apiUrl), content);
                    // A non-success status code throws here, which leads to the catch below.
                    response.EnsureSuccessStatusCode();

                    string responseBody = await response.Content.ReadAsStringAsync();
                    var apiResponse = JsonConvert.DeserializeObject<ApiResponse>(responseBody);
                    return apiResponse;
                }
                catch (Exception ex)
                {
                    System.Windows.Forms.MessageBox.Show($"Error fetching data: {ex.Message}");
                    // The same null comes back for network errors, HTTP errors, a bad URL and JSON
                    // that fails to parse.
                    return null;
                }
            }
        }
    }

    public class ApiResponse
    {
        public List<DataItem> Data { get; set; }

        public class DataItem
        {
            public string srno { get; set; }
            public string name { get; set; }
        }
    }
}
