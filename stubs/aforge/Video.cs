// Stand-in for AForge.Video and AForge.Video.DirectShow (not served by any registry here): only the
// members the camera test calls. There is no DirectShow on this machine, so the device list holds
// no camera unless the CAMERA_FRAMES environment variable names an image file; that file then
// acts as one camera whose every frame is the picture it holds.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Threading;

namespace AForge.Video
{
    public class NewFrameEventArgs : EventArgs
    {
        public NewFrameEventArgs(Bitmap frame)
        {
            Frame = frame;
        }

        public Bitmap Frame { get; private set; }
    }

    public delegate void NewFrameEventHandler(object sender, NewFrameEventArgs eventArgs);
}

namespace AForge.Video.DirectShow
{
    using AForge.Video;

    public static class FilterCategory
    {
        public static readonly Guid VideoInputDevice = new Guid("860BB310-5D01-11D0-BD3B-00A0C911CE86");
    }

    public class FilterInfo
    {
        public FilterInfo(string name, string monikerString)
        {
            Name = name;
            MonikerString = monikerString;
        }

        public string Name { get; private set; }
        public string MonikerString { get; private set; }
    }

    public class FilterInfoCollection : List<FilterInfo>
    {
        public FilterInfoCollection(Guid category)
        {
            string path = Environment.GetEnvironmentVariable("CAMERA_FRAMES");
            if (category == FilterCategory.VideoInputDevice && !string.IsNullOrEmpty(path) && File.Exists(path))
            {
                Add(new FilterInfo(Path.GetFileName(path), path));
            }
        }
    }

    public class VideoCaptureDevice
    {
        private readonly string source;
        private Thread thread;
        private ManualResetEvent stopEvent;

        public VideoCaptureDevice(string deviceMoniker)
        {
            source = deviceMoniker;
        }

        public event NewFrameEventHandler NewFrame;

        public bool IsRunning
        {
            get { return thread != null && thread.IsAlive; }
        }

        public void Start()
        {
            if (IsRunning)
            {
                return;
            }
            stopEvent = new ManualResetEvent(false);
            thread = new Thread(WorkerThread) { IsBackground = true, Name = source };
            thread.Start();
        }

        public void SignalToStop()
        {
            if (stopEvent != null)
            {
                stopEvent.Set();
            }
        }

        public void WaitForStop()
        {
            if (thread != null)
            {
                thread.Join();
                thread = null;
            }
        }

        // Like the real device, each frame is handed to the handlers and disposed after they return,
        // so a handler that keeps it must clone it.
        private void WorkerThread()
        {
            using (var picture = new Bitmap(source))
            {
                do
                {
                    using (var frame = new Bitmap(picture))
                    {
                        NewFrame?.Invoke(this, new NewFrameEventArgs(frame));
                    }
                }
                while (!stopEvent.WaitOne(100));
            }
        }
    }
}
