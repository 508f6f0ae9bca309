#pragma warning disable 1591

namespace AxTM_FISCAL 
{
    using System;
    using System.ComponentModel;
    using System.Drawing.Design;
    using System.Windows.Forms;
    using System.Runtime.InteropServices;

    /// <summary>
    /// AxHost wrapper class for the underlying OCX control.
    /// </summary>
    [DesignTimeVisible(true)]
    [System.Windows.Forms.AxHost.ClsidAttribute("{57f3976a-1707-11d6-a5e0-00a024463ba7}")]
    public class AxTM950 : System.Windows.Forms.AxHost
    {
        /// <summary>
        /// Holds the control's _TM950 interface once AttachInterfaces has cast it. It stays null
        /// before the control exists or if that cast failed, and the null check in every member
        /// depends on this to detect an unusable control. CreateSink also reads it as the source of
        /// events.
        /// </summary>
        private TM_FISCAL._TM950 ocx = null;
        /// <summary>
        /// Event receiver built in CreateSink and given this wrapper as its argument. It stays null
        /// if CreateSink never runs or fails before the assignment.
        /// </summary>
        private AxTM950EventMulticaster eventMulticaster = null;
        /// <summary>
        /// Keeps the connection made in CreateSink so DetachSink can undo it. It remains null when
        /// the connection could not be made, and DetachSink's empty catch then absorbs the
        /// resulting failure.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie = null;

        /// <summary>
        /// Create a new AxTM950 control
        /// </summary>
        public AxTM950() : 
                base("57f3976a-1707-11d6-a5e0-00a024463ba7") 
        {
        }

        /// <summary>
        /// Forwards to the control's Entrada property. The Hidden serialization setting stops the
        /// Windows Forms designer from writing this value into generated initialization code, so a
        /// value is never restored from the designer and has to be assigned in code after the
        /// control has been created and attached.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1073938434)]
        public virtual string Entrada 
        {
            // Each read goes straight to the control; the wrapper caches nothing, so two reads can
            // differ if the control changes the value between them.
            get
            {
                // A null ocx means AttachInterfaces has not stored the interface, either because
                // the control has not been created yet or because the cast there failed and its
                // catch left the field null. Without this check the access would end in a
                // NullReferenceException instead of an error that names the member.
                if ((ocx == null))
                {
                    // PropertyGet tells the handler that a read, not a write, was attempted, so a
                    // log shows which side of Entrada was touched too early.
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Entrada", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Entrada;
            }
            set
            {
                // Writes are guarded separately from reads, so a failed assignment is reported
                // with PropertySet instead.
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Entrada", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The string passes through exactly as given; the wrapper neither validates nor
                // trims it, so any checking happens inside the control.
                ocx.Entrada = value;
            }
        }

        /// <summary>
        /// Salida uses the same forwarding as Entrada. Because the wrapper keeps no copy, reading
        /// it after a write returns whatever the control reports rather than the string that was
        /// written.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1073938439)]
        public virtual string Salida 
        {
            get
            {
                // With ocx still null, reading Salida throws instead of returning a default value,
                // so callers cannot mistake an unattached control for an empty result.
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Salida", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Salida;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Salida", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Salida = value;
            }
        }

        /// <summary>
        /// NPuerto is a 16-bit value passed both ways without range checks, so any short from
        /// -32768 to 32767 reaches the control, which alone decides what it accepts. A caller
        /// holding an int must narrow it, for example (short)3, before assigning.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027128)]
        public virtual short NPuerto 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NPuerto", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.NPuerto;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NPuerto", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The assignment runs only after the null check, so nothing is sent while the
                // control is unattached.
                ocx.NPuerto = value;
            }
        }

        /// <summary>
        /// Resp is a member separate from the numbered Resp_1 to Resp_21 properties declared later,
        /// each with its own dispatch identifier; reading one does not read any of the others.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027127)]
        public virtual string Resp 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp = value;
            }
        }

        /// <summary>
        /// First of sixteen EstadoFiscal_n flags, numbered 0 to 15. Each is its own property on the
        /// control, so reading all sixteen costs sixteen separate calls into COM, and nothing in
        /// this class combines them into one value.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027126)]
        public virtual bool EstadoFiscal_0 
        {
            get
            {
                // While ocx is null the getter throws rather than returning false, so an
                // unattached control is never read as a cleared flag.
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_0", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoFiscal_0;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_0", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoFiscal_0 = value;
            }
        }

        /// <summary>
        /// The DispId attribute records the dispatch identifier of the matching control member. The
        /// values drop by one per declaration, 1745027126 for EstadoFiscal_0 and 1745027125 here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027125)]
        public virtual bool EstadoFiscal_1 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_1", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoFiscal_1;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_1", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoFiscal_1 = value;
            }
        }

        /// <summary>
        /// For example, reading EstadoFiscal_2 before the control is attached throws
        /// InvalidActiveXStateException built from the name EstadoFiscal_2 and PropertyGet; setting
        /// it at that point throws the same exception with PropertySet.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027124)]
        public virtual bool EstadoFiscal_2 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_2", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoFiscal_2;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_2", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoFiscal_2 = value;
            }
        }

        /// <summary>
        /// The setter hands a bool to the control; what the control does with a written flag is
        /// decided there, since the wrapper neither stores nor checks it.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027123)]
        public virtual bool EstadoFiscal_3 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_3", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoFiscal_3;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_3", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoFiscal_3 = value;
            }
        }

        /// <summary>
        /// Hidden serialization applies to this property as to every property in this class, so
        /// flags set in the designer are not saved; they can only be read or written at run time
        /// through an attached control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027122)]
        public virtual bool EstadoFiscal_4 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_4", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoFiscal_4;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_4", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoFiscal_4 = value;
            }
        }

        /// <summary>
        /// Reading this flag repeatedly while the control changes it returns each current value in
        /// turn, since nothing is held between calls.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027121)]
        public virtual bool EstadoFiscal_5 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_5", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoFiscal_5;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_5", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoFiscal_5 = value;
            }
        }

        /// <summary>
        /// Virtual like every public property and method here, so a derived wrapper can override
        /// either accessor without changing callers.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027120)]
        public virtual bool EstadoFiscal_6 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_6", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoFiscal_6;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_6", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoFiscal_6 = value;
            }
        }

        /// <summary>
        /// The value comes from the control at the moment of the call; code that needs a consistent
        /// set of flags has to read them close together, because nothing here takes a snapshot.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027119)]
        public virtual bool EstadoFiscal_7 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_7", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoFiscal_7;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_7", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoFiscal_7 = value;
            }
        }

        /// <summary>
        /// DispId 1745027118 here; EstadoFiscal_11 follows with 1745027117 even though flags 9 and
        /// 10 are not declared until later.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027118)]
        public virtual bool EstadoFiscal_8 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_8", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoFiscal_8;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_8", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoFiscal_8 = value;
            }
        }

        /// <summary>
        /// EstadoFiscal_11 to EstadoFiscal_15 are declared before EstadoFiscal_10 and
        /// EstadoFiscal_9 and carry higher DispIds. Each accessor binds to the interface member by
        /// name, so declaration order has no effect on which flag is read.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027117)]
        public virtual bool EstadoFiscal_11 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_11", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoFiscal_11;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_11", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoFiscal_11 = value;
            }
        }

        /// <summary>
        /// Forwards EstadoFiscal_12 in both directions; like its neighbours it throws
        /// InvalidActiveXStateException rather than falling back to a default when ocx is null.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027116)]
        public virtual bool EstadoFiscal_12 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_12", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoFiscal_12;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_12", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoFiscal_12 = value;
            }
        }

        /// <summary>
        /// Both accessors name EstadoFiscal_13 in their exception, so an error message points to
        /// this exact flag rather than to the series.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027115)]
        public virtual bool EstadoFiscal_13 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_13", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoFiscal_13;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_13", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoFiscal_13 = value;
            }
        }

        /// <summary>
        /// Setting this flag and then reading it back costs two separate calls to the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027114)]
        public virtual bool EstadoFiscal_14 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_14", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoFiscal_14;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_14", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoFiscal_14 = value;
            }
        }

        /// <summary>
        /// Highest-numbered EstadoFiscal flag, but not the last one declared; EstadoFiscal_10 and
        /// EstadoFiscal_9 follow it.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027113)]
        public virtual bool EstadoFiscal_15 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_15", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoFiscal_15;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_15", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoFiscal_15 = value;
            }
        }

        /// <summary>
        /// EstadoFiscal_10 carries DispId 1745027112, one lower than EstadoFiscal_15's 1745027113,
        /// which matches its later position in the declarations rather than its number.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027112)]
        public virtual bool EstadoFiscal_10 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_10", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoFiscal_10;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_10", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoFiscal_10 = value;
            }
        }

        /// <summary>
        /// Last EstadoFiscal flag in declaration order although numbered 9; its DispId 1745027111
        /// sits directly above EstadoImpresora_0's 1745027110.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027111)]
        public virtual bool EstadoFiscal_9 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_9", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoFiscal_9;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoFiscal_9", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoFiscal_9 = value;
            }
        }

        /// <summary>
        /// First of sixteen EstadoImpresora_n flags, numbered 0 to 15. This series is separate from
        /// EstadoFiscal_n but has the same shape: each property reads or writes one bool on the
        /// control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027110)]
        public virtual bool EstadoImpresora_0 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_0", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoImpresora_0;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_0", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoImpresora_0 = value;
            }
        }

        /// <summary>
        /// Each read of EstadoImpresora_1 is a fresh call to the control; no value is kept in the
        /// wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027109)]
        public virtual bool EstadoImpresora_1 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_1", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoImpresora_1;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_1", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoImpresora_1 = value;
            }
        }

        /// <summary>
        /// If AttachInterfaces failed, assigning true here throws InvalidActiveXStateException
        /// carrying EstadoImpresora_2 and PropertySet, and the value never reaches the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027108)]
        public virtual bool EstadoImpresora_2 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_2", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoImpresora_2;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_2", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoImpresora_2 = value;
            }
        }

        /// <summary>
        /// No bit packing happens in the wrapper: each EstadoImpresora_n is a whole bool property,
        /// so a caller that wants one combined number has to build it from the separate flags.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027107)]
        public virtual bool EstadoImpresora_3 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_3", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoImpresora_3;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_3", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoImpresora_3 = value;
            }
        }

        /// <summary>
        /// Getter and setter each repeat the null check because either can be reached first; an
        /// earlier successful read does not let a later write skip the check.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027106)]
        public virtual bool EstadoImpresora_4 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_4", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoImpresora_4;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_4", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoImpresora_4 = value;
            }
        }

        /// <summary>
        /// The bool crosses to the control unchanged in both directions; the wrapper applies no
        /// inversion or mapping.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027105)]
        public virtual bool EstadoImpresora_5 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_5", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoImpresora_5;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_5", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoImpresora_5 = value;
            }
        }

        /// <summary>
        /// Virtual, so a subclass can intercept reads or writes of this flag, for example to log
        /// them, while base calls still reach the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027104)]
        public virtual bool EstadoImpresora_6 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_6", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoImpresora_6;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_6", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoImpresora_6 = value;
            }
        }

        /// <summary>
        /// As with the other flags, the Hidden serialization setting means the Windows Forms
        /// designer writes no assignment for this value into generated code.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027103)]
        public virtual bool EstadoImpresora_7 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_7", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoImpresora_7;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_7", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoImpresora_7 = value;
            }
        }

        /// <summary>
        /// Forwards EstadoImpresora_8 by name; DispId 1745027102 records the identifier of the
        /// matching control member.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027102)]
        public virtual bool EstadoImpresora_8 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_8", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoImpresora_8;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_8", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoImpresora_8 = value;
            }
        }

        /// <summary>
        /// An exception from the control during the read or write propagates to the caller
        /// unchanged, since the accessor has no try block.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027101)]
        public virtual bool EstadoImpresora_9 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_9", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoImpresora_9;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_9", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoImpresora_9 = value;
            }
        }

        /// <summary>
        /// EstadoImpresora_10 behaves like its neighbours: one call to the control per access, and
        /// an InvalidActiveXStateException naming EstadoImpresora_10 while ocx is null.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027100)]
        public virtual bool EstadoImpresora_10 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_10", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoImpresora_10;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_10", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoImpresora_10 = value;
            }
        }

        /// <summary>
        /// Reads and writes of EstadoImpresora_11 are independent of every other flag; changing it
        /// here touches no other property of the wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027099)]
        public virtual bool EstadoImpresora_11 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_11", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoImpresora_11;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_11", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoImpresora_11 = value;
            }
        }

        /// <summary>
        /// Last flag of this series in numeric order before the declarations swap 14 and 13.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027098)]
        public virtual bool EstadoImpresora_12 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_12", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoImpresora_12;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_12", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoImpresora_12 = value;
            }
        }

        /// <summary>
        /// EstadoImpresora_14 is declared before EstadoImpresora_13 and holds the higher DispId,
        /// 1745027097 against 1745027096. Binding is by name, so the swap changes nothing for
        /// callers.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027097)]
        public virtual bool EstadoImpresora_14 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_14", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoImpresora_14;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_14", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoImpresora_14 = value;
            }
        }

        /// <summary>
        /// Declared after EstadoImpresora_14 despite its lower number; its accessors still reach
        /// only the control's EstadoImpresora_13.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027096)]
        public virtual bool EstadoImpresora_13 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_13", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoImpresora_13;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_13", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoImpresora_13 = value;
            }
        }

        /// <summary>
        /// Last EstadoImpresora flag; its DispId 1745027095 is followed by Resp_1 at 1745027094.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027095)]
        public virtual bool EstadoImpresora_15 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_15", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EstadoImpresora_15;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstadoImpresora_15", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EstadoImpresora_15 = value;
            }
        }

        /// <summary>
        /// Resp_1 through Resp_21 are independent string properties, each forwarded by name.
        /// Resp_16 alone has no getter.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027094)]
        public virtual string Resp_1 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_1", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_1;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_1", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_1 = value;
            }
        }

        /// <summary>
        /// Strings come back exactly as the control returns them; the wrapper does no trimming or
        /// parsing, so any padding or separators in the text remain for the caller to handle.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027093)]
        public virtual string Resp_2 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_2", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_2;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_2", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_2 = value;
            }
        }

        /// <summary>
        /// Writable as well as readable; a write replaces the value through the interface, and the
        /// wrapper does not inspect the text.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027092)]
        public virtual string Resp_3 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_3", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_3;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_3", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_3 = value;
            }
        }

        /// <summary>
        /// Every access to Resp_4 is checked against a null ocx before it reaches the control,
        /// reporting PropertyGet or PropertySet depending on direction.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027091)]
        public virtual string Resp_4 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_4", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_4;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_4", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_4 = value;
            }
        }

        /// <summary>
        /// The wrapper keeps no copy of Resp_5, so code that needs the same value twice should
        /// store it rather than read the property again.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027090)]
        public virtual string Resp_5 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_5", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_5;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_5", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_5 = value;
            }
        }

        /// <summary>
        /// Virtual like its neighbours, so a derived class can change how Resp_6 is read or written
        /// without changing callers.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027089)]
        public virtual string Resp_6 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_6", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_6;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_6", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_6 = value;
            }
        }

        /// <summary>
        /// Hidden from designer serialization, so any value for Resp_7 exists only while the
        /// control is running and attached.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027088)]
        public virtual string Resp_7 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_7", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_7;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_7", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_7 = value;
            }
        }

        /// <summary>
        /// DispId 1745027087 records the identifier of the control member that Resp_8 forwards to.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027087)]
        public virtual string Resp_8 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_8", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_8;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_8", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_8 = value;
            }
        }

        /// <summary>
        /// An exception raised by the control while reading or writing Resp_9 reaches the caller
        /// unchanged, as there is no try block here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027086)]
        public virtual string Resp_9 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_9", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_9;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_9", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_9 = value;
            }
        }

        /// <summary>
        /// Resp_10 forwards a string in both directions, throwing InvalidActiveXStateException with
        /// its own name when the control is not attached.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027085)]
        public virtual string Resp_10 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_10", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_10;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_10", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_10 = value;
            }
        }

        /// <summary>
        /// Resp_11 is the last of the numbered strings in unbroken order; the next declarations run
        /// 13, 14, 15 and then 12.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027084)]
        public virtual string Resp_11 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_11", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_11;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_11", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_11 = value;
            }
        }

        /// <summary>
        /// Resp_13 to Resp_15 are declared before Resp_12. Each accessor names its own member, so
        /// the order affects only where the code sits.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027083)]
        public virtual string Resp_13 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_13", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_13;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_13", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_13 = value;
            }
        }

        /// <summary>
        /// Reading Resp_14 and then Resp_15 makes two separate calls; the pair is not fetched
        /// together.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027082)]
        public virtual string Resp_14 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_14", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_14;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_14", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_14 = value;
            }
        }

        /// <summary>
        /// Resp_15 holds DispId 1745027081, one above Resp_12 declared next.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027081)]
        public virtual string Resp_15 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_15", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_15;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_15", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_15 = value;
            }
        }

        /// <summary>
        /// Declared after Resp_15 with the lower DispId 1745027080; it still forwards only to the
        /// control's Resp_12.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027080)]
        public virtual string Resp_12 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_12", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_12;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_12", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_12 = value;
            }
        }

        /// <summary>
        /// Write-only: there is no getter, so reading Resp_16 does not compile, and
        /// Browsable(false) keeps it out of the property grid. It can only be assigned in code.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027079)]
        [Browsable(false)]
        public virtual string Resp_16 
        {
            // The setter keeps the same null guard as the read-write properties, reporting
            // PropertySet when ocx is null.
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_16", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_16 = value;
            }
        }

        /// <summary>
        /// Resp_17 onward return to the usual read-write forwarding.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027078)]
        public virtual string Resp_17 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_17", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_17;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_17", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_17 = value;
            }
        }

        /// <summary>
        /// Resp_18 forwards its string unchanged in both directions; an empty or long value is
        /// passed to the control as is.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027077)]
        public virtual string Resp_18 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_18", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_18;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_18", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_18 = value;
            }
        }

        /// <summary>
        /// The null check comes before any call, so Resp_19 never touches the control while it is
        /// unattached.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027076)]
        public virtual string Resp_19 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_19", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_19;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_19", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_19 = value;
            }
        }

        /// <summary>
        /// Resp_20 is Hidden from serialization like the others, so its value is lost with the
        /// control and is not written by the designer.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027075)]
        public virtual string Resp_20 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_20", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_20;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_20", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_20 = value;
            }
        }

        /// <summary>
        /// Last string in the series, DispId 1745027074, followed by the two int totals.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027074)]
        public virtual string Resp_21 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_21", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Resp_21;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Resp_21", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Resp_21 = value;
            }
        }

        /// <summary>
        /// An int passed through unchanged in both directions; the wrapper applies no scaling,
        /// rounding or sign check, so the number is exactly what the control stores or receives.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027073)]
        public virtual int TotalBases 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TotalBases", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.TotalBases;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TotalBases", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.TotalBases = value;
            }
        }

        /// <summary>
        /// Same shape as TotalBases, with its own DispId 1745027072, the lowest in this class; the
        /// wrapper does not relate the two totals to each other.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1745027072)]
        public virtual int TotalImpuestos 
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TotalImpuestos", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.TotalImpuestos;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TotalImpuestos", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.TotalImpuestos = value;
            }
        }

        /// <summary>
        /// Parameterless overload of AbrirCF. It calls the seven-argument interface method through
        /// reflection with every argument set to an empty string and returns only the bool result,
        /// so any values the control writes back into those by-ref arguments are discarded.
        /// </summary>
        public virtual bool AbrirCF() 
        {
            // The guard runs before any reflection, so an unattached control fails with
            // MethodInvoke rather than with a reflection error.
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AbrirCF", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            // Seven slots match the seven by-ref parameters of the interface's AbrirCF;
            // MethodInfo.Invoke throws TargetParameterCountException if the count differs.
            object[] paramsArray = new object[7];
            // Each slot must hold a string because it feeds a ref string parameter; a value of
            // another type would make Invoke throw ArgumentException.
            paramsArray[0] = "";
            paramsArray[1] = "";
            paramsArray[2] = "";
            paramsArray[3] = "";
            paramsArray[4] = "";
            paramsArray[5] = "";
            paramsArray[6] = "";

            // The interface type is the one the typed calls use, so the reflected method and the
            // direct ones target the same COM member.
            System.Type tempAxType  = typeof(TM_FISCAL._TM950);
            // The lookup runs on every call, finding the public member by name on the interface
            // type; if the name matched more than one method, GetMethod would throw
            // AmbiguousMatchException.
            System.Reflection.MethodInfo invoker = tempAxType.GetMethod("AbrirCF");

            // Invoke writes the control's by-ref results back into the array and returns the bool
            // boxed as object, which the cast unboxes. If the control's method throws, the
            // exception arrives wrapped in TargetInvocationException rather than directly as with
            // the typed overload.
            bool  returnValue =
               (bool)invoker.Invoke(ocx, paramsArray);
            return returnValue;
        }

        /// <summary>
        /// Typed overload: the seven strings go by reference straight to the interface, so the
        /// caller's variables receive whatever the control writes into them.
        /// </summary>
        public virtual bool AbrirCF(ref string razon, ref string rif, ref string tipo, 
                ref string nCD, ref string sMaquina, ref string fecha, 
                ref string hora) 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AbrirCF", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            // A direct interface call, so a failure reported by the control surfaces as its own
            // exception instead of a reflection wrapper.
            bool returnValue = ocx.AbrirCF(ref razon, ref rif, ref tipo, 
                    ref nCD, ref sMaquina, ref fecha, 
                    ref hora);
            return returnValue;
        }

        /// <summary>
        /// Returns the control's bool unchanged. The wrapper tracks no state between calls, so any
        /// required order among AbrirCF, Item, SubTotal and CerrarCF is enforced only by the
        /// control, if at all.
        /// </summary>
        public virtual bool CerrarCF() 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CerrarCF", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.CerrarCF();
            return returnValue;
        }

        /// <summary>
        /// A separate interface member from CerrarCF, called with no arguments; its bool result is
        /// passed back as given.
        /// </summary>
        public virtual bool CerrarCF_Parcial() 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CerrarCF_Parcial", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.CerrarCF_Parcial();
            return returnValue;
        }

        /// <summary>
        /// Five-argument Item overload. It calls the six-argument interface method through
        /// reflection, supplying a short 0 for the last parameter, then copies the first five
        /// values back into the caller's variables. For example, Item(ref d, ref e, ref c, ref m,
        /// ref t) behaves like the six-argument overload with tipo set to 0, except that an
        /// exception from the control arrives wrapped in TargetInvocationException.
        /// </summary>
        public virtual bool Item(ref string des, ref short efecto, ref string cant, 
                ref string monto, ref string tasa) 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Item", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            // Six slots for six parameters; the caller's current values are boxed into the first
            // five so the control receives them as inputs.
            object[] paramsArray = new object[6];
            paramsArray[0] = des;
            // efecto is boxed as a short, matching its parameter type exactly.
            paramsArray[1] = efecto;
            paramsArray[2] = cant;
            paramsArray[3] = monto;
            paramsArray[4] = tasa;
            // The cast matters: a plain 0 would box as an int, and reflection does not narrow int
            // to short, so Invoke would throw ArgumentException.
            paramsArray[5] = ((short)(0));

            // The method is looked up by name on each call, as in the parameterless AbrirCF.
            System.Type tempAxType  = typeof(TM_FISCAL._TM950);
            System.Reflection.MethodInfo invoker = tempAxType.GetMethod("Item");

            // After Invoke returns, the array holds the by-ref values as the control left them;
            // the slot for the supplied 0 is never read back.
            bool  returnValue =
               (bool)invoker.Invoke(ocx, paramsArray);
            // Copying back gives the reflection call true ref semantics; without it the caller
            // would keep its old values even when the control had changed them.
            des = ((string)(paramsArray[0]));
            // The unbox must name exactly short, the type stored in the slot; unboxing to any
            // other type would throw InvalidCastException.
            efecto = ((short)(paramsArray[1]));
            cant = ((string)(paramsArray[2]));
            monto = ((string)(paramsArray[3]));
            tasa = ((string)(paramsArray[4]));
            return returnValue;
        }

        /// <summary>
        /// Typed overload that takes tipo from the caller; all six arguments go by reference
        /// directly to the interface, so no copying is needed.
        /// </summary>
        public virtual bool Item(ref string des, ref short efecto, ref string cant, 
                ref string monto, ref string tasa, ref short tipo) 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Item", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            // Any value the control writes into des, efecto, cant, monto, tasa or tipo lands in
            // the caller's variables immediately.
            bool returnValue = ocx.Item(ref des, ref efecto, ref cant, 
                    ref monto, ref tasa, ref tipo);
            return returnValue;
        }

        /// <summary>
        /// Passes the text and efecto by reference and returns the control's bool; both variables
        /// may come back changed by the control.
        /// </summary>
        public virtual bool ExtraItem(ref string textoNoFiscal, ref short efecto) 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ExtraItem", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.ExtraItem(ref textoNoFiscal, ref efecto);
            return returnValue;
        }

        /// <summary>
        /// No arguments: the wrapper returns only the control's bool and keeps nothing from the
        /// call.
        /// </summary>
        public virtual bool SubTotal() 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SubTotal", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.SubTotal();
            return returnValue;
        }

        /// <summary>
        /// Forwards to the control's CancelaCF; the wrapper clears no state of its own because it
        /// holds none between calls.
        /// </summary>
        public virtual bool CancelaCF() 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CancelaCF", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.CancelaCF();
            return returnValue;
        }

        /// <summary>
        /// The percentage travels as a string, by reference, with no parsing here, so a value such
        /// as "10" reaches the control exactly as typed and its format is checked only there.
        /// </summary>
        public virtual bool DescuentoCF(ref string porcentaje) 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DescuentoCF", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.DescuentoCF(ref porcentaje);
            return returnValue;
        }

        /// <summary>
        /// Starts nothing in the wrapper itself; the bool from the control is the only sign of
        /// whether the call succeeded.
        /// </summary>
        public virtual bool AbrirDNF() 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AbrirDNF", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.AbrirDNF();
            return returnValue;
        }

        /// <summary>
        /// The text goes by reference unchanged; the wrapper does not split or limit its length.
        /// </summary>
        public virtual bool TextoDNF(ref string textoNoFiscal) 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TextoDNF", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.TextoDNF(ref textoNoFiscal);
            return returnValue;
        }

        /// <summary>
        /// Like CerrarCF, a no-argument call whose bool is returned as given, with no wrapper-side
        /// check that AbrirDNF ran first.
        /// </summary>
        public virtual bool CerrarDNF() 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CerrarDNF", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.CerrarDNF();
            return returnValue;
        }

        /// <summary>
        /// tipo is passed by reference without interpretation; whatever string the caller supplies
        /// is what the control receives.
        /// </summary>
        public virtual bool CierreDiario(ref string tipo) 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CierreDiario", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.CierreDiario(ref tipo);
            return returnValue;
        }

        /// <summary>
        /// Both range strings and tipo are forwarded by reference without parsing. The wrapper does
        /// not compare inicioAAMMDD with finAAMMDD, so a reversed range reaches the control as is.
        /// </summary>
        public virtual bool ReporteMemoriaFecha(ref string inicioAAMMDD, ref string finAAMMDD, ref string tipo) 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReporteMemoriaFecha", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.ReporteMemoriaFecha(ref inicioAAMMDD, ref finAAMMDD, ref tipo);
            return returnValue;
        }

        /// <summary>
        /// The two bounds are strings passed by reference, not numbers, so no conversion or range
        /// check happens in the wrapper.
        /// </summary>
        public virtual bool ReporteMemoriaZ(ref string inicionnnn, ref string finnnnn) 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReporteMemoriaZ", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.ReporteMemoriaZ(ref inicionnnn, ref finnnnn);
            return returnValue;
        }

        /// <summary>
        /// valorZnnnn is by reference, so after the call the caller's variable holds whatever the
        /// control placed in it; the bool is passed through unchanged.
        /// </summary>
        public virtual bool ObtenerZ(ref string valorZnnnn) 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ObtenerZ", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.ObtenerZ(ref valorZnnnn);
            return returnValue;
        }

        /// <summary>
        /// lineas is a short passed by reference with no range check here, so zero or a negative
        /// count goes to the control unchanged.
        /// </summary>
        public virtual bool FeedPaper(ref short lineas) 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FeedPaper", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.FeedPaper(ref lineas);
            return returnValue;
        }

        /// <summary>
        /// No arguments and no wrapper logic; the control's bool is returned directly.
        /// </summary>
        public virtual bool CutPaper() 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CutPaper", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.CutPaper();
            return returnValue;
        }

        /// <summary>
        /// Both strings go by reference exactly as supplied; the wrapper does not check their
        /// length or digits before the control sees them.
        /// </summary>
        public virtual bool EstableceFechaHora(ref string fechaAAMMDD, ref string horaHHMMSS) 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EstableceFechaHora", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.EstableceFechaHora(ref fechaAAMMDD, ref horaHHMMSS);
            return returnValue;
        }

        /// <summary>
        /// Takes no arguments and returns only the control's bool; this wrapper passes back no
        /// other value from the call.
        /// </summary>
        public virtual bool LeeFechaHora() 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LeeFechaHora", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.LeeFechaHora();
            return returnValue;
        }

        /// <summary>
        /// numero is a short by reference; any value, including zero or a negative number, is
        /// handed over without checking.
        /// </summary>
        public virtual bool AbrirGavetaDinero(ref short numero) 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AbrirGavetaDinero", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.AbrirGavetaDinero(ref numero);
            return returnValue;
        }

        /// <summary>
        /// Same shape as LeeFechaHora: no arguments in, only the control's bool out.
        /// </summary>
        public virtual bool ObtenerSerial() 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ObtenerSerial", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.ObtenerSerial();
            return returnValue;
        }

        /// <summary>
        /// SlipActivar and SlipDesactivar are independent calls; no flag is kept here, so calling
        /// either twice simply issues two calls to the control.
        /// </summary>
        public virtual bool SlipActivar() 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SlipActivar", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.SlipActivar();
            return returnValue;
        }

        /// <summary>
        /// Returns the control's bool; the wrapper does not check whether SlipActivar was called
        /// first.
        /// </summary>
        public virtual bool SlipDesactivar() 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SlipDesactivar", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.SlipDesactivar();
            return returnValue;
        }

        /// <summary>
        /// monto, nombre and fecha all travel as strings by reference, so amounts and dates are
        /// formatted by the caller and any conversion is the control's.
        /// </summary>
        public virtual bool Cheque(ref string monto, ref string nombre, ref string fecha) 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Cheque", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.Cheque(ref monto, ref nombre, ref fecha);
            return returnValue;
        }

        /// <summary>
        /// The three strings are forwarded by reference unchanged; the wrapper neither validates
        /// nor combines them.
        /// </summary>
        public virtual bool Endoso(ref string nombre, ref string cedula, ref string telefono) 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Endoso", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool returnValue = ocx.Endoso(ref nombre, ref cedula, ref telefono);
            return returnValue;
        }

        /// <summary>
        /// The only method here with no result: the control's Enviar returns nothing, so a caller
        /// learns of a failure only if an exception is thrown.
        /// </summary>
        public virtual void Enviar() 
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Enviar", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            // Called only after the guard, so an unattached control raises
            // InvalidActiveXStateException with MethodInvoke instead of reaching this line.
            ocx.Enviar();
        }

        /// <summary>
        /// AxHost calls this to hook up events. It builds the multicaster around this wrapper and
        /// opens a connection point on ocx for the TM_FISCAL.__TM950 interface; the empty catch
        /// means any failure, including a null ocx, leaves events unconnected without an error and
        /// cookie null.
        /// </summary>
        protected override void CreateSink() 
        {
            try 
            {
                // Created first so the cookie has a sink to advise; if this constructor throws,
                // the cookie line never runs.
                eventMulticaster = new AxTM950EventMulticaster(this);
                // The cookie constructor finds the connection point for the event interface on ocx
                // and advises the multicaster on it; the cookie is kept so DetachSink can end that
                // connection later.
                cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(TM_FISCAL.__TM950));
            }
            catch
            {
            }
        }

        /// <summary>
        /// Called by AxHost to release events; it disconnects the cookie saved by CreateSink. When
        /// CreateSink failed, cookie is null and the call throws NullReferenceException, which the
        /// empty catch absorbs, so this method never raises.
        /// </summary>
        protected override void DetachSink() 
        {
            try 
            {
                // Disconnect ends the connection-point advice made in CreateSink.
                cookie.Disconnect();
            }
            catch
            {
            }
        }

        /// <summary>
        /// AxHost calls this once the control exists. It is the only place ocx is assigned a value,
        /// so every null check elsewhere depends on it succeeding.
        /// </summary>
        protected override void AttachInterfaces() 
        {
            try 
            {
                // GetOcx returns the underlying control object and the cast asks for its _TM950
                // interface. If that fails the catch leaves ocx null, and every later property or
                // method call throws InvalidActiveXStateException.
                ocx = ((TM_FISCAL._TM950)(GetOcx()));
            }
            catch
            {
            }
        }
    }
}
#pragma warning restore 1591
