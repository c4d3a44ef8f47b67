extern alias stubs;

using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using stubs::CmCaptureOcxLib;

namespace CmCaptureTests
{
    /// <summary>
    /// Drives a form as a user does. The runner's working folder is the tests' own; D:/Img is made
    /// there, and MONO_IOMAP=all maps the demos' D:\Img\ to it.
    /// </summary>
    static class Ui
    {
        public const string Img = "D:/Img/";

        /// <summary>
        /// Authorizes the camera (the licence check stays in force otherwise), empties D:/Img and
        /// shows OcxDemoForm.
        /// </summary>
        public static Form StartOcxDemoForm()
        {
            CmCaptureOcx.Authorized = true;
            Directory.CreateDirectory(Img);
            foreach (string file in Directory.GetFiles(Img))
            {
                File.Delete(file);
            }
            Form form = new OcxDemoForm.OcxDemoForm();
            form.Show();
            Application.DoEvents();
            return form;
        }

        public static T Find<T>(Control root, string name) where T : Control
        {
            return (T)root.Controls.Find(name, true).Single();
        }

        public static void Click(Control root, string name)
        {
            Find<Button>(root, name).PerformClick();
        }

        /// <summary>
        /// The camera stand-in that the form's wrapper hosts.
        /// </summary>
        public static CmCaptureOcx Camera(Control root)
        {
            return (CmCaptureOcx)Find<Control>(root, "axCmCaptureOcx1").Controls[0];
        }

        /// <summary>
        /// Runs the action and returns the text of each message box it shows, closing each one.
        /// </summary>
        public static List<string> Messages(Action action)
        {
            List<string> texts = new List<string>();
            using (System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 50 })
            {
                timer.Tick += (sender, e) =>
                {
                    foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name == "MessageBoxForm").ToList())
                    {
                        texts.Add((string)box.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(box));
                        box.Close();
                    }
                };
                timer.Start();
                action();
            }
            return texts;
        }

        /// <summary>
        /// Moves a slider as the user does: its value, then its Scroll event.
        /// </summary>
        public static void Slide(Control root, string name, int value)
        {
            TrackBar slider = Find<TrackBar>(root, name);
            slider.Value = value;
            typeof(TrackBar).GetMethod("OnScroll", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(slider, new object[] { EventArgs.Empty });
        }

        /// <summary>
        /// An image file under D:/Img, read through a stream.
        /// </summary>
        public static Bitmap Photo(string name)
        {
            return new Bitmap(new MemoryStream(File.ReadAllBytes(Img + name)));
        }

        /// <summary>
        /// Lets the form's timers run for the given time.
        /// </summary>
        public static void Wait(int milliseconds)
        {
            DateTime end = DateTime.Now.AddMilliseconds(milliseconds);
            while (DateTime.Now < end)
            {
                Application.DoEvents();
                Thread.Sleep(10);
            }
        }
    }
}
