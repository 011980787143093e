// Stand-in for Xamarin.Forms' Android backend (Forms.Init): it gives real Xamarin.Forms what the
// Android platform gives it, with no native views: platform services (RuntimePlatform "Android",
// timers, main-thread calls), system resources, and page alerts and prompts, which it shows on the
// console and answers as a person pressing the accept button with the field as it stands, unless a
// test answers them.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net.Http;
using System.Reflection;
using System.Security.Cryptography;
using System.Text;
using System.Threading;
using System.Threading.Tasks;
using Xamarin.Forms.Internals;

namespace Xamarin.Forms
{
    public static class Forms
    {
        /// <summary>Every alert and prompt shown, as "title: message", oldest first.</summary>
        public static readonly List<string> Shown = new List<string>();
        /// <summary>A test's own answer to the next alerts; null presses accept.</summary>
        public static Func<AlertArguments, bool> AnswerAlert;
        /// <summary>A test's own answer to the next prompts; null accepts the field as it stands.</summary>
        public static Func<PromptArguments, string> AnswerPrompt;
        public static bool IsInitialized { get; private set; }

        public static void SetFlags(params string[] flags) => Device.SetFlags(flags);

        public static void Init(Android.Content.Context activity, Android.OS.Bundle bundle)
        {
            // The activity's thread is the app's main thread; like Android's, it has a synchronization context.
            if (SynchronizationContext.Current == null) SynchronizationContext.SetSynchronizationContext(new SynchronizationContext());
            if (IsInitialized) return;
            Device.PlatformServices = new PlatformServices();
            Device.Info = new ScreenInfo();
            DependencyService.Register<ISystemResourcesProvider, SystemResources>();
            // The renderers the app exports, found as Android's backend finds them.
            Registrar.RegisterAll(new[] { typeof(ExportRendererAttribute) });
            MessagingCenter.Subscribe<Page, AlertArguments>(typeof(Forms), "Xamarin.SendAlert", (page, args) =>
            {
                Show(args.Title, args.Message);
                args.SetResult(AnswerAlert?.Invoke(args) ?? args.Accept != null);
            });
            MessagingCenter.Subscribe<Page, PromptArguments>(typeof(Forms), "Xamarin.SendPrompt", (page, args) =>
            {
                Show(args.Title, args.Message);
                args.SetResult(AnswerPrompt != null ? AnswerPrompt(args) : args.InitialValue ?? "");
            });
            IsInitialized = true;
        }

        static void Show(string title, string message)
        {
            lock (Shown) Shown.Add($"{title}: {message}");
            Console.WriteLine($"[alert] {title}: {message}");
        }

        class SystemResources : ISystemResourcesProvider
        {
            public IResourceDictionary GetSystemResources() => new ResourceDictionary();
        }

        class ScreenInfo : DeviceInfo
        {
            public override Size PixelScreenSize => new Size(1080, 1920);
            public override Size ScaledScreenSize => new Size(360, 640);
            public override double ScalingFactor => 3;
        }

        class TimerTicker : Ticker
        {
            Timer timer;
            protected override void EnableTimer() => timer = new Timer(_ => SendSignals(), null, 0, 16);
            protected override void DisableTimer() => timer?.Dispose();
        }

        class PlatformServices : IPlatformServices
        {
            static readonly HttpClient http = new HttpClient();

            public bool IsInvokeRequired => false;
            public string RuntimePlatform => Device.Android;
            public OSAppTheme RequestedTheme => OSAppTheme.Light;

            // One main thread: UI work runs in order, never two at once.
            public void BeginInvokeOnMainThread(Action action)
            {
                lock (this) action();
            }

            public Ticker CreateTicker() => new TimerTicker();

            public Assembly[] GetAssemblies() => AppDomain.CurrentDomain.GetAssemblies();

            public string GetHash(string input) => GetMD5Hash(input);

            public string GetMD5Hash(string input) => Convert.ToHexString(MD5.HashData(Encoding.UTF8.GetBytes(input))).ToLowerInvariant();

            public double GetNamedSize(NamedSize size, Type targetElementType, bool useOldSizes) => size switch
            {
                NamedSize.Micro => 10,
                NamedSize.Small => 12,
                NamedSize.Medium => 17,
                NamedSize.Large => 22,
                NamedSize.Title => 24,
                NamedSize.Subtitle => 16,
                NamedSize.Caption => 12,
                NamedSize.Header => 14,
                _ => 14
            };

            public Color GetNamedColor(string name) => Color.Default;

            public Task<Stream> GetStreamAsync(Uri uri, CancellationToken cancellationToken) => http.GetStreamAsync(uri, cancellationToken);

            public IIsolatedStorageFile GetUserStoreForApplication() => throw new NotSupportedException();

            public void OpenUriAction(Uri uri) => Xamarin.Essentials.Launcher.OpenAsync(uri);

            public void StartTimer(TimeSpan interval, Func<bool> callback)
            {
                Timer timer = null;
                timer = new Timer(_ => { if (!callback()) timer.Dispose(); }, null, interval, interval);
            }

            public void QuitApplication() { }

            // No native views to measure.
            public SizeRequest GetNativeSize(VisualElement view, double widthConstraint, double heightConstraint) => new SizeRequest(new Size(0, 0));
        }
    }
}
