// Stands in for ArcGIS Engine's runtime binding, map control and licence control, which can't be
// had here. The map control holds the layers read from layer and map document files and the
// current extent, and turns mouse input into map units; it renders nothing. The licence control
// never grants a licence.
namespace ESRI.ArcGIS
{
    public enum ProductCode
    {
    }

    public static class RuntimeManager
    {
        /// <summary>
        /// This stand-in is the only runtime there is, so there is nothing to bind to.
        /// </summary>
        public static void Bind(ProductCode productCode)
        {
        }
    }
}

namespace ESRI.ArcGIS.Controls
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.IO;
    using System.Windows.Forms;
    using ESRI.ArcGIS.Carto;
    using ESRI.ArcGIS.Geometry;

    public class IMapControlEvents2_OnMouseDownEvent
    {
        public int button;
        public IMapControlEvents2_OnMouseDownEvent(int button) { this.button = button; }
    }

    public class IMapControlEvents2_OnMouseMoveEvent
    {
        public int button;
        public IMapControlEvents2_OnMouseMoveEvent(int button) { this.button = button; }
    }

    public class IMapControlEvents2_OnMouseUpEvent
    {
        public int button;
        public IMapControlEvents2_OnMouseUpEvent(int button) { this.button = button; }
    }

    public class AxMapControl : Control, ISupportInitialize
    {
        private List<ILayer> layers = new List<ILayer>();
        private EnvelopeClass extent = new EnvelopeClass();
        private System.Drawing.Point down, now;
        private bool panning;

        public new event EventHandler<IMapControlEvents2_OnMouseDownEvent> OnMouseDown;
        public new event EventHandler<IMapControlEvents2_OnMouseMoveEvent> OnMouseMove;
        public new event EventHandler<IMapControlEvents2_OnMouseUpEvent> OnMouseUp;

        /// <summary>
        /// Raises the map events from the control's own mouse events, with button 1 for left, 2 for
        /// right and 4 for middle. A pan started since the mouse went down moves the extent by the
        /// drag before OnMouseUp is raised.
        /// </summary>
        public AxMapControl()
        {
            MouseDown += (sender, e) =>
            {
                down = now = e.Location;
                if (OnMouseDown != null) OnMouseDown(this, new IMapControlEvents2_OnMouseDownEvent(Button(e)));
            };
            MouseMove += (sender, e) =>
            {
                now = e.Location;
                if (OnMouseMove != null) OnMouseMove(this, new IMapControlEvents2_OnMouseMoveEvent(Button(e)));
            };
            MouseUp += (sender, e) =>
            {
                now = e.Location;
                if (panning)
                {
                    panning = false;
                    double dx = MapX(now.X) - MapX(down.X), dy = MapY(now.Y) - MapY(down.Y);
                    extent.PutCoords(extent.XMin - dx, extent.YMin - dy, extent.XMax - dx, extent.YMax - dy);
                }
                if (OnMouseUp != null) OnMouseUp(this, new IMapControlEvents2_OnMouseUpEvent(Button(e)));
            };
        }

        public AxHost.State OcxState { get { return null; } set { } }
        public void BeginInit() { }
        public void EndInit() { }

        public int LayerCount { get { return layers.Count; } }
        public ISpatialReference SpatialReference { get { return new UnknownSpatialReference(); } }

        public ILayer Layer(int index)
        {
            return layers[index];
        }

        public void DeleteLayer(int index)
        {
            layers.RemoveAt(index);
        }

        public void AddLayerFromFile(string path)
        {
            layers.Insert(0, new FeatureLayer(path));
        }

        /// <summary>
        /// Each line of a map document is a layer file's path relative to the document, or
        /// "Name: a.lyr, b.lyr" for a group layer named Name holding those files' layers.
        /// </summary>
        public void LoadMxFile(string path)
        {
            layers.Clear();
            foreach (string line in File.ReadAllLines(path))
            {
                string[] parts = line.Split(':');
                if (parts.Length == 1 && line.Trim() != "")
                    layers.Add(new FeatureLayer(Path.Combine(Path.GetDirectoryName(path), line.Trim())));
                else if (parts.Length == 2)
                {
                    GroupLayer group = new GroupLayer(parts[0].Trim());
                    foreach (string file in parts[1].Split(','))
                        group.Layers.Add(new FeatureLayer(Path.Combine(Path.GetDirectoryName(path), file.Trim())));
                    layers.Add(group);
                }
            }
        }

        public IEnvelope Extent
        {
            get { return extent.Copy(); }
            set { extent = ((EnvelopeClass)value).Copy(); }
        }

        public IEnvelope FullExtent
        {
            get
            {
                EnvelopeClass full = null;
                foreach (ILayer layer in layers)
                    foreach (FeatureLayer featureLayer in layer is GroupLayer ? ((GroupLayer)layer).Layers : new List<ILayer> { layer })
                        foreach (Feature feature in featureLayer.Features)
                            if (full == null) full = feature.Envelope.Copy(); else full.Union(feature.Envelope);
                return full ?? new EnvelopeClass();
            }
        }

        /// <summary>
        /// The rectangle from the last mouse-down point to where the mouse is now, in map units.
        /// </summary>
        public IEnvelope TrackRectangle()
        {
            EnvelopeClass rectangle = new EnvelopeClass();
            rectangle.PutCoords(MapX(Math.Min(down.X, now.X)), MapY(Math.Max(down.Y, now.Y)), MapX(Math.Max(down.X, now.X)), MapY(Math.Min(down.Y, now.Y)));
            return rectangle;
        }

        public void Pan()
        {
            panning = true;
        }

        private double MapX(int x)
        {
            return extent.XMin + x * (extent.XMax - extent.XMin) / ClientSize.Width;
        }

        private double MapY(int y)
        {
            return extent.YMax - y * (extent.YMax - extent.YMin) / ClientSize.Height;
        }

        private static int Button(MouseEventArgs e)
        {
            return ((e.Button & MouseButtons.Left) != 0 ? 1 : 0) | ((e.Button & MouseButtons.Right) != 0 ? 2 : 0) | ((e.Button & MouseButtons.Middle) != 0 ? 4 : 0);
        }
    }

    public class AxLicenseControl : Control, ISupportInitialize
    {
        public AxHost.State OcxState { get { return null; } set { } }
        public void BeginInit() { }
        public void EndInit() { }

        public void ShowPropertyPages()
        {
            ShowWindow("License Control Properties", new PropertyGrid { SelectedObject = this });
        }

        public void ShowStatusDialog()
        {
            ShowWindow("License Status", new Label { Text = "No license is initialized." });
        }

        private static void ShowWindow(string title, Control content)
        {
            Form window = new Form { Text = title };
            content.Dock = DockStyle.Fill;
            window.Controls.Add(content);
            window.Show();
        }
    }
}
