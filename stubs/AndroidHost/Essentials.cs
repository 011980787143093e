// Stand-in for the Xamarin.Essentials members MidiFun calls: on a phone that work is the Android
// host's (the served build only throws here). Share, clipboard and launcher keep what they were
// handed, as the device would show it.
using System;
using System.Collections.Generic;
using System.Threading.Tasks;

namespace Xamarin.Essentials
{
    public static class ExperimentalFeatures
    {
        public const string ShareFileRequest = "ShareFileRequest_Experimental";
        static readonly HashSet<string> enabled = new HashSet<string>();

        public static void Enable(params string[] features) { foreach (var f in features) enabled.Add(f); }

        internal static void Check(string feature)
        {
            if (!enabled.Contains(feature)) throw new InvalidOperationException($"{feature} is not enabled");
        }
    }

    public class ShareFile
    {
        public ShareFile(string fullPath, string contentType)
        {
            FullPath = fullPath;
            ContentType = contentType;
        }

        public string FullPath { get; }
        public string ContentType { get; }
    }

    public class ShareFileRequest
    {
        public ShareFileRequest(string title, ShareFile file)
        {
            Title = title;
            File = file;
        }

        public string Title { get; set; }
        public ShareFile File { get; set; }
    }

    public static class Share
    {
        /// <summary>What was handed to the device's share sheet, newest last.</summary>
        public static readonly List<ShareFileRequest> Requests = new List<ShareFileRequest>();

        public static Task RequestAsync(ShareFileRequest request)
        {
            ExperimentalFeatures.Check(ExperimentalFeatures.ShareFileRequest);
            if (!System.IO.File.Exists(request.File.FullPath)) throw new System.IO.FileNotFoundException(request.File.FullPath);
            lock (Requests) Requests.Add(request);
            return Task.CompletedTask;
        }
    }
}

namespace Xamarin.Essentials
{
    public static class Launcher
    {
        /// <summary>What was handed to other apps to open, newest last.</summary>
        public static readonly List<string> Opened = new List<string>();

        public static Task OpenAsync(string uri) => OpenAsync(new Uri(uri));

        public static Task OpenAsync(Uri uri)
        {
            lock (Opened) Opened.Add(uri.OriginalString);
            return Task.CompletedTask;
        }
    }
}
