// Stand-in for the company's care-API REST client (SolteqCare.Api.Client.Client): configuration,
// errors and the HTTP call every API method makes.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Text;
using Newtonsoft.Json;

namespace SolteqCare.Api.Client.Client
{
    public class Configuration
    {
        public Configuration(IDictionary<string, string> defaultHeaders, IDictionary<string, string> apiKey,
            IDictionary<string, string> apiKeyPrefix, string basePath)
        {
            DefaultHeaders = defaultHeaders ?? new Dictionary<string, string>();
            ApiKey = apiKey ?? new Dictionary<string, string>();
            ApiKeyPrefix = apiKeyPrefix ?? new Dictionary<string, string>();
            BasePath = basePath;
        }

        public IDictionary<string, string> DefaultHeaders { get; private set; }
        public IDictionary<string, string> ApiKey { get; private set; }
        public IDictionary<string, string> ApiKeyPrefix { get; private set; }
        public string BasePath { get; private set; }
    }

    public class ApiException : Exception
    {
        public ApiException(int errorCode, string message) : base(message)
        {
            ErrorCode = errorCode;
        }

        public int ErrorCode { get; private set; }
    }

    /// <summary>
    /// Each API method is one HTTP POST to BasePath + "/" + the method's name. The body is a JSON
    /// object with one property per argument, named as the parameter (e.g. {"patientId":12}); the
    /// answer is the method's result as JSON. The default headers are sent, and each API key as a
    /// header of its name with the value "prefix key" (e.g. "Authorization: Bearer token").
    /// Any other status than 2xx throws ApiException.
    /// </summary>
    internal static class ApiClient
    {
        internal static T Call<T>(Configuration configuration, string method, object arguments)
        {
            HttpWebRequest request = (HttpWebRequest)WebRequest.Create(configuration.BasePath.TrimEnd('/') + "/" + method);
            request.Method = "POST";
            request.ContentType = "application/json; charset=utf-8";
            request.Accept = "application/json";
            foreach (KeyValuePair<string, string> header in configuration.DefaultHeaders)
            {
                request.Headers[header.Key] = header.Value;
            }
            foreach (KeyValuePair<string, string> key in configuration.ApiKey)
            {
                string prefix;
                configuration.ApiKeyPrefix.TryGetValue(key.Key, out prefix);
                request.Headers[key.Key] = string.IsNullOrEmpty(prefix) ? key.Value : prefix + " " + key.Value;
            }

            byte[] body = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(arguments));
            using (Stream stream = request.GetRequestStream())
            {
                stream.Write(body, 0, body.Length);
            }

            try
            {
                using (HttpWebResponse response = (HttpWebResponse)request.GetResponse())
                {
                    return JsonConvert.DeserializeObject<T>(ReadText(response));
                }
            }
            catch (WebException e) when (e.Response is HttpWebResponse)
            {
                using (HttpWebResponse response = (HttpWebResponse)e.Response)
                {
                    throw new ApiException((int)response.StatusCode, "Error calling " + method + ": " + ReadText(response));
                }
            }
        }

        private static string ReadText(HttpWebResponse response)
        {
            using (StreamReader reader = new StreamReader(response.GetResponseStream(), Encoding.UTF8))
            {
                return reader.ReadToEnd();
            }
        }
    }
}
