/*
 * Server connection settings: the URL, several timeouts and the HTTP and XML encodings. The
 * booking template data manager multiplies BasicDataTimeout by 1000.
 */
namespace PrireRel.Configuration
{
    using System.Text;

    public interface IServerConfig
    {
        int ServerTimeout { get; set; }

        string ServerURL { get; set; }

        int DataTimeout { get; set; }

        int BasicDataTimeout { get; set; }

        Encoding HTTPCoding { get; set; }

        Encoding XMLCoding { get; set; }
    }
}
