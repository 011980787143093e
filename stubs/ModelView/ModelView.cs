// Stand-in for the account service that App.OnStart (sign-in with a stored account) and DrawPage
// (a web call) reach. A sign-in service is not rebuilt here: this one signs nobody in and sends
// nothing anywhere.
namespace MidiFun.Logic
{
    public class ModelView
    {
        public static void MssonLogin(string id, string password) { }

        public void WebCall(string name) { }
    }
}
