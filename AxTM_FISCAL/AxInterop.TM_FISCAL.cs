/*
 * Hosts a COM control, identified by the class id given to the AxHost base, on a Windows Forms
 * form so code can call it like a .NET object. AxHost drives the lifecycle: AttachInterfaces
 * stores the control's _TM200 interface in ocx, and CreateSink and DetachSink connect and
 * disconnect an event sink on the __TM200 connection point. Every property and method first checks
 * that ocx is set and throws InvalidActiveXStateException if it is not. Otherwise it forwards to
 * the same-named member of _TM200: most members call it directly, and two overloads go through
 * reflection. The wrapper keeps no state besides ocx, the sink and the cookie, so each call
 * reaches the control unchanged.
 */
namespace AxTM_FISCAL
{
    using System;
    using System.ComponentModel;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    
    
    /// <summary>
    /// DesignTimeVisible lets the Windows Forms designer show the control. The Clsid attribute
    /// names the same class id that the constructor passes to the base class, so keep the two
    /// strings identical when either one changes.
    /// </summary>
    [DesignTimeVisibleAttribute(true)]
    [AxHost.ClsidAttribute("{57f39767-1707-11d6-a5e0-00a024463ba7}")]
    public class AxTM200 : AxHost
    {
        
        /// <summary>
        /// The control's _TM200 interface. It is null until AttachInterfaces assigns it, and it
        /// stays null if that cast fails. Every member tests it before forwarding, so no call
        /// reaches the control before AxHost has created it.
        /// </summary>
        private TM_FISCAL._TM200 ocx;
        
        /// <summary>
        /// The sink object passed to the connection point in CreateSink. It is built with a
        /// reference to this wrapper and kept in a field so it lives as long as the wrapper does.
        /// </summary>
        private AxTM200EventMulticaster eventMulticaster;
        
        /// <summary>
        /// The handle for the event connection made in CreateSink, which DetachSink uses to
        /// disconnect. It stays null if CreateSink fails before the cookie is built.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// The constructor only hands the class id, without braces, to AxHost. The COM object and
        /// the ocx interface are obtained later through AxHost, so ocx is still null when
        /// construction returns.
        /// </summary>
        public AxTM200() : 
                base("57f39767-1707-11d6-a5e0-00a024463ba7")
        {
        }
        
        /// <summary>
        /// DispId ties this property to the matching dispatch member of the control. Hidden stops
        /// the designer from writing its value into form code, because reading or setting it needs
        /// a live control.
        /// </summary>
        [DispIdAttribute(1073938434)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Entrada
        {
            // Reads straight from the control on each access. Nothing is cached in the wrapper, so
            // the result is whatever the control holds at the moment of the call.
            get
            {
                // Without the interface no call can be made. The exception carries the member name
                // and the PropertyGet kind so its message shows which access failed.
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Entrada", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Entrada;
            }
            // Writes go straight to the control. The wrapper itself checks nothing about value, so
            // any string the caller supplies is handed over as is.
            set
            {
                if ((this.ocx == null))
                {
                    // Same state check as the getter, but reported with the PropertySet kind so
                    // the message tells a failed write from a failed read.
                    throw new AxHost.InvalidActiveXStateException("Entrada", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Entrada = value;
            }
        }
        
        /// <summary>
        /// Built exactly like Entrada: its own DispId, hidden from designer serialization, and a
        /// null check on ocx before each read or write.
        /// </summary>
        [DispIdAttribute(1073938439)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Salida
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Salida", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Returns the control's current string for this member. The wrapper does not trim
                // or parse it.
                return this.ocx.Salida;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Salida", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // A write is forwarded immediately. If the control rejects it, the error comes
                // from the control call, not from a check here.
                this.ocx.Salida = value;
            }
        }
        
        /// <summary>
        /// Begins a run of string properties named Resp_ with numeric suffixes. Each forwards to
        /// the same-named property of _TM200 under its own DispId, and the DispIds fall by one from
        /// each property to the next.
        /// </summary>
        [DispIdAttribute(1745027126)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_1
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_1", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The value comes from the control on every read. Two reads can differ if the
                // control changes the property between them.
                return this.ocx.Resp_1;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_1", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Setting is allowed here as for every other property. The wrapper places no rule
                // on which Resp_ values may be written.
                this.ocx.Resp_1 = value;
            }
        }
        
        [DispIdAttribute(1745027125)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_2
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_2", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_2;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_2", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_2 = value;
            }
        }
        
        [DispIdAttribute(1745027124)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_3
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_3", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_3;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_3", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_3 = value;
            }
        }
        
        [DispIdAttribute(1745027123)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_4
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_4", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_4;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_4", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_4 = value;
            }
        }
        
        /// <summary>
        /// Same forwarding as the Resp_ properties before it. Only the name and the DispId tell
        /// these members apart.
        /// </summary>
        [DispIdAttribute(1745027122)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_5
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_5", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_5;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_5", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_5 = value;
            }
        }
        
        [DispIdAttribute(1745027121)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_6
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_6", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_6;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_6", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_6 = value;
            }
        }
        
        [DispIdAttribute(1745027120)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_7
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_7", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_7;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_7", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_7 = value;
            }
        }
        
        [DispIdAttribute(1745027119)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_8
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_8", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_8;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_8", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_8 = value;
            }
        }
        
        [DispIdAttribute(1745027118)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_9
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_9", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_9;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_9", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_9 = value;
            }
        }
        
        [DispIdAttribute(1745027117)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_10
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_10", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_10;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_10", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Last of the first Resp_ run. The numbering resumes at Resp_11 after the two
                // series of bool properties.
                this.ocx.Resp_10 = value;
            }
        }
        
        /// <summary>
        /// Begins the bool properties named EstadoFiscal_ with numeric suffixes. Each reads or
        /// writes a single true or false value held by the control, and nothing is combined or
        /// decoded in this wrapper.
        /// </summary>
        [DispIdAttribute(1745027116)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoFiscal_0
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_0", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Returns the control's bool directly. The wrapper has no default value of its
                // own, so nothing can be read before the control exists.
                return this.ocx.EstadoFiscal_0;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_0", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // A true or false assigned here goes straight to the control. The wrapper does not
                // compare it with other EstadoFiscal_ values.
                this.ocx.EstadoFiscal_0 = value;
            }
        }
        
        [DispIdAttribute(1745027115)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoFiscal_1
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_1", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoFiscal_1;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_1", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoFiscal_1 = value;
            }
        }
        
        [DispIdAttribute(1745027114)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoFiscal_2
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_2", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoFiscal_2;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_2", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoFiscal_2 = value;
            }
        }
        
        [DispIdAttribute(1745027113)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoFiscal_3
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_3", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoFiscal_3;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_3", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoFiscal_3 = value;
            }
        }
        
        [DispIdAttribute(1745027112)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoFiscal_4
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_4", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoFiscal_4;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_4", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoFiscal_4 = value;
            }
        }
        
        [DispIdAttribute(1745027111)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoFiscal_5
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_5", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoFiscal_5;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_5", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoFiscal_5 = value;
            }
        }
        
        [DispIdAttribute(1745027110)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoFiscal_6
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_6", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoFiscal_6;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_6", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoFiscal_6 = value;
            }
        }
        
        [DispIdAttribute(1745027109)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoFiscal_7
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_7", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoFiscal_7;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_7", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoFiscal_7 = value;
            }
        }
        
        [DispIdAttribute(1745027108)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoFiscal_8
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_8", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoFiscal_8;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_8", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoFiscal_8 = value;
            }
        }
        
        /// <summary>
        /// After EstadoFiscal_8 the suffixes run 11 to 15 and then 10 and 9, while the DispIds keep
        /// falling by one. Callers must pick a property by its name, not by its place in this file.
        /// </summary>
        [DispIdAttribute(1745027107)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoFiscal_11
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_11", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoFiscal_11;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_11", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoFiscal_11 = value;
            }
        }
        
        [DispIdAttribute(1745027106)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoFiscal_12
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_12", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoFiscal_12;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_12", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoFiscal_12 = value;
            }
        }
        
        [DispIdAttribute(1745027105)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoFiscal_13
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_13", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoFiscal_13;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_13", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoFiscal_13 = value;
            }
        }
        
        [DispIdAttribute(1745027104)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoFiscal_14
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_14", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoFiscal_14;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_14", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoFiscal_14 = value;
            }
        }
        
        [DispIdAttribute(1745027103)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoFiscal_15
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_15", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoFiscal_15;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_15", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoFiscal_15 = value;
            }
        }
        
        /// <summary>
        /// Declared after EstadoFiscal_15, but it is matched to the control by name and DispId, so
        /// its position here has no effect on behavior.
        /// </summary>
        [DispIdAttribute(1745027102)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoFiscal_10
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_10", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoFiscal_10;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_10", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoFiscal_10 = value;
            }
        }
        
        /// <summary>
        /// Completes the EstadoFiscal_ series. Its DispId is one above EstadoImpresora_0, which
        /// starts the next series.
        /// </summary>
        [DispIdAttribute(1745027101)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoFiscal_9
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_9", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoFiscal_9;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoFiscal_9", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoFiscal_9 = value;
            }
        }
        
        /// <summary>
        /// Begins a second series of bool properties named EstadoImpresora_, built exactly like the
        /// EstadoFiscal_ ones. The two series are separate members of the control, and setting one
        /// does not touch the other in this wrapper.
        /// </summary>
        [DispIdAttribute(1745027100)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoImpresora_0
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_0", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Forwards the read directly. The wrapper does not derive this value from any
                // other property.
                return this.ocx.EstadoImpresora_0;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_0", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoImpresora_0 = value;
            }
        }
        
        [DispIdAttribute(1745027099)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoImpresora_1
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_1", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoImpresora_1;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_1", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoImpresora_1 = value;
            }
        }
        
        [DispIdAttribute(1745027098)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoImpresora_2
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_2", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoImpresora_2;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_2", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoImpresora_2 = value;
            }
        }
        
        [DispIdAttribute(1745027097)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoImpresora_3
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_3", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoImpresora_3;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_3", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoImpresora_3 = value;
            }
        }
        
        [DispIdAttribute(1745027096)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoImpresora_4
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_4", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoImpresora_4;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_4", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoImpresora_4 = value;
            }
        }
        
        [DispIdAttribute(1745027095)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoImpresora_5
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_5", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoImpresora_5;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_5", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoImpresora_5 = value;
            }
        }
        
        [DispIdAttribute(1745027094)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoImpresora_6
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_6", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoImpresora_6;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_6", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoImpresora_6 = value;
            }
        }
        
        [DispIdAttribute(1745027093)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoImpresora_7
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_7", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoImpresora_7;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_7", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoImpresora_7 = value;
            }
        }
        
        [DispIdAttribute(1745027092)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoImpresora_8
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_8", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoImpresora_8;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_8", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoImpresora_8 = value;
            }
        }
        
        [DispIdAttribute(1745027091)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoImpresora_9
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_9", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoImpresora_9;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_9", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoImpresora_9 = value;
            }
        }
        
        [DispIdAttribute(1745027090)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoImpresora_10
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_10", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoImpresora_10;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_10", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoImpresora_10 = value;
            }
        }
        
        [DispIdAttribute(1745027089)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoImpresora_11
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_11", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoImpresora_11;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_11", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoImpresora_11 = value;
            }
        }
        
        [DispIdAttribute(1745027088)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoImpresora_12
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_12", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoImpresora_12;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_12", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoImpresora_12 = value;
            }
        }
        
        /// <summary>
        /// Here suffix 14 comes before 13 in both file order and DispId order. As elsewhere, the
        /// name and DispId decide which member of the control is used, not the position.
        /// </summary>
        [DispIdAttribute(1745027087)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoImpresora_14
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_14", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoImpresora_14;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_14", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoImpresora_14 = value;
            }
        }
        
        [DispIdAttribute(1745027086)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoImpresora_13
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_13", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoImpresora_13;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_13", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoImpresora_13 = value;
            }
        }
        
        [DispIdAttribute(1745027085)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual bool EstadoImpresora_15
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_15", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EstadoImpresora_15;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EstadoImpresora_15", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EstadoImpresora_15 = value;
            }
        }
        
        /// <summary>
        /// The Resp_ string series resumes here with suffixes 11 and up. Its DispIds continue the
        /// downward count after the EstadoImpresora_ properties.
        /// </summary>
        [DispIdAttribute(1745027084)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_11
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_11", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_11;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_11", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_11 = value;
            }
        }
        
        [DispIdAttribute(1745027083)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_12
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_12", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_12;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_12", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_12 = value;
            }
        }
        
        [DispIdAttribute(1745027082)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_13
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_13", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_13;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_13", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_13 = value;
            }
        }
        
        [DispIdAttribute(1745027081)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_14
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_14", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_14;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_14", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_14 = value;
            }
        }
        
        [DispIdAttribute(1745027080)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_15
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_15", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_15;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_15", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_15 = value;
            }
        }
        
        [DispIdAttribute(1745027079)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_16
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_16", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_16;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_16", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_16 = value;
            }
        }
        
        [DispIdAttribute(1745027078)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_17
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_17", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_17;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_17", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_17 = value;
            }
        }
        
        [DispIdAttribute(1745027077)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_18
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_18", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_18;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_18", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_18 = value;
            }
        }
        
        [DispIdAttribute(1745027076)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_19
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_19", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_19;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_19", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_19 = value;
            }
        }
        
        [DispIdAttribute(1745027075)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_20
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_20", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_20;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_20", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_20 = value;
            }
        }
        
        [DispIdAttribute(1745027074)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp_21
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_21", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp_21;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp_21", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp_21 = value;
            }
        }
        
        /// <summary>
        /// The only short property. The value crosses to the control as a 16-bit integer, so this
        /// side accepts anything from -32768 to 32767 and does not check the range itself.
        /// </summary>
        [DispIdAttribute(1745027073)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual short NPuerto
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("NPuerto", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Returns the control's current number. The wrapper keeps no copy of a value set
                // earlier.
                return this.ocx.NPuerto;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("NPuerto", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Assigned straight to the control. Whether the new value takes effect at once is
                // up to the control, since the wrapper stores nothing.
                this.ocx.NPuerto = value;
            }
        }
        
        /// <summary>
        /// A string property without a suffix, carrying the last DispId in the run. It is a
        /// separate member of the control from the numbered Resp_ properties.
        /// </summary>
        [DispIdAttribute(1745027072)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual string Resp
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resp;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resp", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Resp = value;
            }
        }
        
        /// <summary>
        /// Overload with no arguments that still calls the control's seven-argument AbrirCF,
        /// passing an empty string for each argument. Any values the control writes back into those
        /// slots are dropped.
        /// </summary>
        public virtual bool AbrirCF()
        {
            // Method calls report the MethodInvoke kind, so the exception text tells them apart
            // from property reads and writes.
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AbrirCF", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // One slot per parameter of the control's AbrirCF, in declaration order. The array
            // length must match that parameter count, or Invoke throws
            // TargetParameterCountException.
            object[] paramsArray = new object[7];
            // Every slot gets the same empty-string default in place of a caller value.
            paramsArray[0] = "";
            paramsArray[1] = "";
            paramsArray[2] = "";
            paramsArray[3] = "";
            paramsArray[4] = "";
            paramsArray[5] = "";
            paramsArray[6] = "";
            // temp0 is the array the reflective call reads its arguments from and, for
            // by-reference parameters, writes results back into.
            object[] temp0 = paramsArray;
            // Looks the method up on the interface type by name. This only works while _TM200 has
            // a single member named AbrirCF, because GetMethod throws AmbiguousMatchException when
            // it finds more than one.
            System.Type paramTypes = typeof(TM_FISCAL._TM200);
            MethodInfo invokee = paramTypes.GetMethod("AbrirCF");
            // Invoke passes the array as the argument list and returns a boxed bool, which is
            // unboxed here. An error thrown by the control arrives wrapped in
            // TargetInvocationException, unlike the direct calls elsewhere in this class.
            bool retVal = ((bool)(invokee.Invoke(ocx, temp0)));
            return retVal;
        }
        
        /// <summary>
        /// Direct call with all seven arguments. Because they are passed by reference, whatever the
        /// control assigns to them is visible in the caller's variables after the call returns.
        /// </summary>
        public virtual bool AbrirCF(ref string razon, ref string rif, ref string tipo, ref string nCD, 
                ref string sMaquina, ref string fecha, ref string hora)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AbrirCF", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Passes the caller's own variables by reference, so no array or copying back is
            // needed, unlike the parameterless overload.
            bool retVal = this.ocx.AbrirCF(ref razon, ref rif, ref tipo, ref nCD, ref sMaquina, ref fecha, 
                    ref hora);
            return retVal;
        }
        
        /// <summary>
        /// Takes no arguments and returns the control's bool unchanged. The wrapper neither
        /// interprets false nor raises an error on it.
        /// </summary>
        public virtual bool CerrarCF()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("CerrarCF", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.CerrarCF();
            return retVal;
        }
        
        /// <summary>
        /// A separate method of the control from CerrarCF. The wrapper forwards it the same way and
        /// imposes no call order between the two.
        /// </summary>
        public virtual bool CerrarCF_Parcial()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("CerrarCF_Parcial", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.CerrarCF_Parcial();
            return retVal;
        }
        
        /// <summary>
        /// Five-argument overload that calls the control's six-argument Item through reflection,
        /// supplying zero for the sixth argument, tipo.
        /// </summary>
        public virtual bool Item(ref string des, ref short efecto, ref string cant, ref string monto, 
                ref string tasa)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Item", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Six slots: the five caller values followed by the extra argument. efecto is boxed as
            // a short, so its type matches the parameter.
            object[] paramsArray = new object[6];
            paramsArray[0] = des;
            paramsArray[1] = efecto;
            paramsArray[2] = cant;
            paramsArray[3] = monto;
            paramsArray[4] = tasa;
            // The cast to short matters because a plain 0 would box as an int, which reflection
            // does not accept for a short parameter.
            paramsArray[5] = ((short)(0));
            object[] temp0 = paramsArray;
            // Same name lookup as in the parameterless AbrirCF. It depends on Item having a single
            // definition on the interface.
            System.Type paramTypes = typeof(TM_FISCAL._TM200);
            MethodInfo invokee = paramTypes.GetMethod("Item");
            // When Invoke returns, each by-reference slot in the array holds whatever the control
            // left in it.
            bool retVal = ((bool)(invokee.Invoke(ocx, temp0)));
            // Copies slots 0 to 4 back into the caller's ref arguments, in the order they were
            // packed, so for those five this overload acts like the direct one. Slot 5, the tipo
            // value, is not returned. For example, if the control changes monto, the caller sees
            // the new string.
            des = ((string)(temp0[0]));
            // Unboxing needs an exact type match, so this slot must still hold a short for the
            // assignment to succeed.
            efecto = ((short)(temp0[1]));
            cant = ((string)(temp0[2]));
            monto = ((string)(temp0[3]));
            tasa = ((string)(temp0[4]));
            return retVal;
        }
        
        /// <summary>
        /// Full overload: all six arguments go straight to the control by reference, including
        /// tipo, which the five-argument overload fixes at zero.
        /// </summary>
        public virtual bool Item(ref string des, ref short efecto, ref string cant, ref string monto, 
                ref string tasa, ref short tipo)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Item", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // A direct interface call, so errors from the control surface as they are, without the
            // TargetInvocationException wrapper that the reflective overload adds.
            bool retVal = this.ocx.Item(ref des, ref efecto, ref cant, ref monto, ref tasa, ref tipo);
            return retVal;
        }
        
        /// <summary>
        /// Passes one string and one short by reference to the control's ExtraItem and returns its
        /// bool. Both variables may hold new values afterward if the control writes to them.
        /// </summary>
        public virtual bool ExtraItem(ref string textoNoFiscal, ref short efecto)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ExtraItem", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.ExtraItem(ref textoNoFiscal, ref efecto);
            return retVal;
        }
        
        /// <summary>
        /// Takes no arguments. The bool from the control is the only thing this method returns.
        /// </summary>
        public virtual bool SubTotal()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SubTotal", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.SubTotal();
            return retVal;
        }
        
        /// <summary>
        /// Forwards without arguments. The wrapper keeps no record of open or closed state, so any
        /// ordering rule between AbrirCF, Item, CerrarCF and this call lives in the control, not
        /// here.
        /// </summary>
        public virtual bool CancelaCF()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("CancelaCF", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.CancelaCF();
            return retVal;
        }
        
        /// <summary>
        /// The single argument is a string passed by reference. The wrapper does no numeric parsing
        /// or range check on it.
        /// </summary>
        public virtual bool DescuentoCF(ref string porcentaje)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("DescuentoCF", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.DescuentoCF(ref porcentaje);
            return retVal;
        }
        
        /// <summary>
        /// Forwards with no arguments. Nothing in the wrapper links it to TextoDNF and CerrarDNF,
        /// so any order among them is enforced, if at all, by the control.
        /// </summary>
        public virtual bool AbrirDNF()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AbrirDNF", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.AbrirDNF();
            return retVal;
        }
        
        /// <summary>
        /// Sends one string by reference and returns the control's bool. Nothing on this side
        /// limits how many times it is called.
        /// </summary>
        public virtual bool TextoDNF(ref string textoNoFiscal)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("TextoDNF", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.TextoDNF(ref textoNoFiscal);
            return retVal;
        }
        
        /// <summary>
        /// The same direct no-argument forward as AbrirDNF, and the bool is returned unchanged.
        /// </summary>
        public virtual bool CerrarDNF()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("CerrarDNF", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.CerrarDNF();
            return retVal;
        }

        /// <summary>
        /// Passes tipo as a string by reference. The wrapper does not restrict its value.
        /// </summary>
        public virtual bool CierreDiario(ref string tipo)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("CierreDiario", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.CierreDiario(ref tipo);
            return retVal;
        }
        
        /// <summary>
        /// Passes both bound strings and tipo by reference. The wrapper checks neither their format
        /// nor their order.
        /// </summary>
        public virtual bool ReporteMemoriaFecha(ref string inicioAAMMDD, ref string finAAMMDD, ref string tipo)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ReporteMemoriaFecha", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.ReporteMemoriaFecha(ref inicioAAMMDD, ref finAAMMDD, ref tipo);
            return retVal;
        }
        
        /// <summary>
        /// Two strings by reference. As with the date report, nothing here checks their content or
        /// that the first is not past the second.
        /// </summary>
        public virtual bool ReporteMemoriaZ(ref string inicionnnn, ref string finnnnn)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ReporteMemoriaZ", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.ReporteMemoriaZ(ref inicionnnn, ref finnnnn);
            return retVal;
        }
        
        /// <summary>
        /// Takes one string by reference, so any value the control writes into it reaches the
        /// caller's variable.
        /// </summary>
        public virtual bool ObtenerZ(ref string valorZnnnn)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ObtenerZ", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.ObtenerZ(ref valorZnnnn);
            return retVal;
        }
        
        /// <summary>
        /// lineas is a short passed by reference, so it is limited to 16-bit values on this side.
        /// Zero or negative numbers are passed through and left to the control.
        /// </summary>
        public virtual bool FeedPaper(ref short lineas)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("FeedPaper", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.FeedPaper(ref lineas);
            return retVal;
        }
        
        /// <summary>
        /// Forwards with no arguments and returns the control's bool.
        /// </summary>
        public virtual bool CutPaper()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("CutPaper", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.CutPaper();
            return retVal;
        }
        
        /// <summary>
        /// Passes the date and time strings by reference. They are not parsed or validated in this
        /// wrapper, so a malformed value is only caught, if at all, by the control.
        /// </summary>
        public virtual bool EstableceFechaHora(ref string fechaAAMMDD, ref string horaHHMMSS)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("EstableceFechaHora", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.EstableceFechaHora(ref fechaAAMMDD, ref horaHHMMSS);
            return retVal;
        }
        
        /// <summary>
        /// Returns only a bool. The method takes no arguments, so no date or time value comes back
        /// through this call.
        /// </summary>
        public virtual bool LeeFechaHora()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("LeeFechaHora", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.LeeFechaHora();
            return retVal;
        }
        
        /// <summary>
        /// numero is a short passed by reference, and the wrapper does not bound it.
        /// </summary>
        public virtual bool AbrirGavetaDinero(ref short numero)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AbrirGavetaDinero", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.AbrirGavetaDinero(ref numero);
            return retVal;
        }
        
        /// <summary>
        /// Like LeeFechaHora, it takes no arguments and hands back only the control's bool.
        /// </summary>
        public virtual bool ObtenerSerial()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ObtenerSerial", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.ObtenerSerial();
            return retVal;
        }

        /// <summary>
        /// parametro is passed by reference, so after the call the caller's variable holds whatever
        /// the control leaves in it.
        /// </summary>
        public virtual bool Status(ref string parametro)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Status", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.Status(ref parametro);
            return retVal;
        }

        /// <summary>
        /// The only forwarded method with no return value. The caller gets no success flag, and
        /// failures reach it only as exceptions from the control call.
        /// </summary>
        public virtual void Enviar()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Enviar", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Enviar();
        }
        
        /// <summary>
        /// AxHost calls this to hook up events once the control exists. It builds the multicaster
        /// first, then opens a connection point on ocx for the __TM200 event interface; the cookie
        /// records that connection for DetachSink.
        /// </summary>
        protected override void CreateSink()
        {
            // Any failure is swallowed. Properties and methods still work, but events never reach
            // the wrapper, and cookie can be left null.
            try
            {
                // Must come before the cookie, because the connection point needs the sink object
                // to register.
                this.eventMulticaster = new AxTM200EventMulticaster(this);
                // Uses ocx, so it relies on AttachInterfaces having run first. If the connection
                // cannot be made, the exception is absorbed by the surrounding catch.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(TM_FISCAL.__TM200));
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// AxHost calls this to break the event connection that CreateSink made.
        /// </summary>
        protected override void DetachSink()
        {
            // Exceptions are discarded here too, including the one raised when cookie was never
            // set, so detaching never interrupts teardown.
            try
            {
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// AxHost calls this once it has the COM object. This is the only place ocx is assigned,
        /// and every property and method depends on it.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                // GetOcx returns the control as an object, and the cast asks it for _TM200. If the
                // cast fails, the exception is swallowed, ocx stays null, and every later member
                // call throws InvalidActiveXStateException instead.
                this.ocx = ((TM_FISCAL._TM200)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }
    }
}
