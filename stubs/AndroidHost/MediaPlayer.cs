// Stand-in for Android.Media.MediaPlayer, the device's player: it keeps the state a player has
// (source, prepared, playing) and checks what a real one checks, but makes no sound.
using System;
using System.Collections.Generic;
using System.IO;

namespace Android.Media
{
    public class MediaPlayer
    {
        /// <summary>Every player made in this process, newest last, so a run can see what plays.</summary>
        public static readonly List<MediaPlayer> Created = new List<MediaPlayer>();

        public MediaPlayer() { lock (Created) Created.Add(this); }

        public bool Looping { get; set; }
        public string DataSource { get; private set; }
        public bool IsPrepared { get; private set; }
        public bool IsPlaying { get; private set; }
        public bool IsReleased { get; private set; }

        public void SetDataSource(string path)
        {
            Check(DataSource == null);
            if (!File.Exists(path)) throw new IOException("setDataSource failed: " + path);
            DataSource = path;
        }

        public void Prepare()
        {
            Check(DataSource != null);
            IsPrepared = true;
        }

        public void Start()
        {
            Check(IsPrepared);
            IsPlaying = true;
        }

        /// <summary>Only a prepared (or already stopped) player can stop.</summary>
        public void Stop() { Check(IsPrepared || stopped); IsPlaying = false; IsPrepared = false; stopped = true; }

        public void Reset() { Check(true); IsPlaying = false; IsPrepared = false; stopped = false; DataSource = null; }

        public void Release() { IsPlaying = false; IsReleased = true; }

        bool stopped;

        void Check(bool state)
        {
            if (IsReleased || !state) throw new Java.Lang.IllegalStateException();
        }
    }
}
