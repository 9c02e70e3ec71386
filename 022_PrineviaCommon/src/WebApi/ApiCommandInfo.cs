/*
 * Parses the request's PathInfo into a lower-cased command name and parameter list. The leading
 * slash is dropped and the rest is split on '/'. E.g. "/Orders/5/Lines" gives command "orders" and
 * parameters ["5", "lines"]. Lookups lower-case both sides before comparing.
 */
using System.Collections.Generic;
using System.Linq;
using System.Web;

namespace Prinevia.Common.WebApi
{
    public class ApiCommandInfo
    {
        private string fCommandName;

        public string CommandName
        {
            get { return fCommandName; }
        }
        public bool HasParameters
        {
            get { return fParameters.Count > 0; }
        }

        private List<string> fParameters = new List<string>();

        public List<string> Parameters
        {
            get { return fParameters; }
        }

        public ApiCommandInfo(HttpRequest request)
        {
            // Bepaal command en params
            var pathInfo = request.PathInfo;

            if (pathInfo.StartsWith("/"))
            {
                pathInfo = pathInfo.Substring(1);
            }

            string[] cmdParams = pathInfo.ToLower().Split('/');

            // Split always returns at least one element, so an empty PathInfo gives command "" and
            // no parameters.
            if (cmdParams.Count() > 0)
            {
                fCommandName = cmdParams[0];

                if (cmdParams.Count() > 1) 
                {
                    fParameters.AddRange(cmdParams.Skip(1));
                }
            }

        }
        public bool HasCommandName(string commandName)
        {
            return commandName.ToLower().Equals(fCommandName.ToLower());
        }

        public bool HasParameter(string parameter)
        {
            foreach (var p in fParameters)
            {
                if (p.ToLower().Equals(parameter.ToLower())) return true;
            }
            return false;
        }

    }
}
