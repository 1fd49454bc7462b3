/*
 * Hosts a map object inside a Windows Forms control and exposes part of its API by forwarding each
 * property and method call to that object unchanged. The constructor creates the object by ProgId,
 * attaches its five events to an AxMapEventMulticaster, and adds the object as a docked child when
 * it is a Control. The only state is the ocx reference set in the constructor, and every member
 * reads it. The internal Raise methods fire the public events and do nothing when no handler is
 * attached.
 */
namespace AxMapObjectsLT
{
    using System.ComponentModel;
    using System.Windows.Forms;
    /// <summary>
    /// The Windows Forms wrapper of the map control. No ActiveX host is available here, so it is a
    /// plain Control: the map object comes from CreateObject by its ProgId and, being a control
    /// itself, fills this one. Its events reach the host through AxMapEventMulticaster.
    /// </summary>
    public class AxMap : Control, ISupportInitialize
    {
        /// <summary>
        /// Set once in the constructor and never replaced; if creating the object or casting it
        /// throws, the constructor throws and no AxMap exists.
        /// </summary>
        private MapObjectsLT._DMap ocx;
        /// <summary>
        /// Target of all five event subscriptions; it is built with this control so it has a
        /// reference back to it.
        /// </summary>
        private AxMapEventMulticaster eventMulticaster;

        public event _DMapEvents_MouseDownEventHandler MouseDownEvent;
        public event _DMapEvents_MouseMoveEventHandler MouseMoveEvent;
        public event _DMapEvents_MouseUpEventHandler MouseUpEvent;
        public event _DMapEvents_BeforeLayerDrawEventHandler BeforeLayerDraw;
        public event _DMapEvents_AfterLayerDrawEventHandler AfterLayerDraw;

        public AxMap()
        {
            // The empty server name makes CreateObject create the object on the local machine; the
            // cast throws InvalidCastException if the object lacks _DMap.
            ocx = (MapObjectsLT._DMap) Microsoft.VisualBasic.Interaction.CreateObject("MapObjectsLT.Map", "");
            // This must run before the subscriptions below, because each handler delegate is bound
            // to a method of this instance.
            eventMulticaster = new AxMapEventMulticaster(this);
            // Events are reached through a second interface of the same object, so this cast must
            // also succeed.
            MapObjectsLT._DMapEvents_Event events = (MapObjectsLT._DMapEvents_Event) ocx;
            events.MouseDown += new MapObjectsLT._DMapEvents_MouseDownEventHandler(eventMulticaster.MouseDown);
            events.MouseMove += new MapObjectsLT._DMapEvents_MouseMoveEventHandler(eventMulticaster.MouseMove);
            events.MouseUp += new MapObjectsLT._DMapEvents_MouseUpEventHandler(eventMulticaster.MouseUp);
            events.BeforeLayerDraw += new MapObjectsLT._DMapEvents_BeforeLayerDrawEventHandler(eventMulticaster.BeforeLayerDraw);
            events.AfterLayerDraw += new MapObjectsLT._DMapEvents_AfterLayerDrawEventHandler(eventMulticaster.AfterLayerDraw);
            // The map is shown only when the object is itself a Control; otherwise this wrapper
            // stays empty on screen while calls still forward.
            Control control = ocx as Control;
            if (control != null)
            {
                control.Dock = DockStyle.Fill;
                Controls.Add(control);
            }
        }

        /// <summary>
        /// The control's saved design-time state; it is kept as given.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        /// <summary>
        /// Nothing is deferred during initialization, so BeginInit and EndInit have no effect and
        /// their call order does not matter.
        /// </summary>
        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MapObjectsLT.Layers Layers
        {
            // Each read asks the map object again, so nothing is cached and every read reflects
            // the current collection.
            get { return ocx.get_Layers(); }
            set { ocx.set_Layers(value); }
        }

        /// <summary>
        /// The default member of the map: the same collection as Layers.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MapObjectsLT.Layers _Layers
        {
            // Read-only alias: it calls the same getter as Layers and has no setter.
            get { return ocx.get_Layers(); }
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MapObjectsLT.Rectangle Extent
        {
            get { return ocx.get_Extent(); }
            set { ocx.set_Extent(value); }
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MapObjectsLT.Rectangle FullExtent
        {
            // Read-only, unlike Extent, which can also be set.
            get { return ocx.get_FullExtent(); }
        }

        /// <summary>
        /// Redraws the map, raising BeforeLayerDraw and AfterLayerDraw around each layer.
        /// </summary>
        public override void Refresh()
        {
            ocx.Refresh();
        }

        public virtual object TrackRectangle()
        {
            // The result is typed object, so callers must cast it themselves.
            return ocx.TrackRectangle();
        }

        public virtual object ToMapPoint(float x, float y)
        {
            return ocx.ToMapPoint(x, y);
        }

        public virtual double ToMapDistance(float distance)
        {
            return ocx.ToMapDistance(distance);
        }

        public virtual void DrawShape(object shape, object symbol)
        {
            ocx.DrawShape(shape, symbol);
        }

        /// <summary>
        /// The null check means a map event that arrives with no subscriber is dropped. The sender
        /// and the arguments are passed through unchanged, and the other four Raise methods follow
        /// the same pattern.
        /// </summary>
        internal void RaiseOnMouseDownEvent(object sender, _DMapEvents_MouseDownEvent e)
        {
            if (MouseDownEvent != null)
            {
                MouseDownEvent(sender, e);
            }
        }

        internal void RaiseOnMouseMoveEvent(object sender, _DMapEvents_MouseMoveEvent e)
        {
            if (MouseMoveEvent != null)
            {
                MouseMoveEvent(sender, e);
            }
        }

        internal void RaiseOnMouseUpEvent(object sender, _DMapEvents_MouseUpEvent e)
        {
            if (MouseUpEvent != null)
            {
                MouseUpEvent(sender, e);
            }
        }

        internal void RaiseOnBeforeLayerDraw(object sender, _DMapEvents_BeforeLayerDrawEvent e)
        {
            if (BeforeLayerDraw != null)
            {
                BeforeLayerDraw(sender, e);
            }
        }

        internal void RaiseOnAfterLayerDraw(object sender, _DMapEvents_AfterLayerDrawEvent e)
        {
            if (AfterLayerDraw != null)
            {
                AfterLayerDraw(sender, e);
            }
        }
    }
}
