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

namespace Xamarin.Essentials
{
    /// <summary>The app's key-value settings, kept for the life of the process.</summary>
    public static class Preferences
    {
        static readonly Dictionary<string, object> values = new Dictionary<string, object>();

        static T Get<T>(string key, T defaultValue)
        {
            lock (values) return values.TryGetValue(key, out var v) && v is T t ? t : defaultValue;
        }

        static void Put(string key, object value) { lock (values) values[key] = value; }

        public static string Get(string key, string defaultValue) => Get<string>(key, defaultValue);
        public static double Get(string key, double defaultValue) => Get<double>(key, defaultValue);
        public static void Set(string key, string value) => Put(key, value);
        public static void Set(string key, bool value) => Put(key, value);
    }
}

namespace Xamarin.Essentials
{
    /// <summary>The device's clipboard: one text.</summary>
    public static class Clipboard
    {
        static string text;

        public static bool HasText => !string.IsNullOrEmpty(text);
        public static Task SetTextAsync(string value) { text = value; return Task.CompletedTask; }
        public static Task<string> GetTextAsync() => Task.FromResult(text);
    }
}

namespace Xamarin.Essentials
{
    /// <summary>Where Essentials is handed the application and activity it works for.</summary>
    public static class Platform
    {
        public static Android.App.Application Application { get; private set; }
        public static Android.App.Activity CurrentActivity { get; private set; }

        public static void Init(Android.App.Application application) => Application = application;

        public static void Init(Android.App.Activity activity, Android.OS.Bundle bundle) => CurrentActivity = activity;

        public static void OnRequestPermissionsResult(int requestCode, string[] permissions, Android.Content.PM.Permission[] grantResults) { }
    }
}
