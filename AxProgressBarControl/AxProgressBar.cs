/*
 * Wraps a COM control as a Windows Forms control by deriving from AxHost. AttachInterfaces casts
 * the created COM object to the _ProgressBar interface and stores it in ocx. CreateSink then
 * connects an event multicaster to that object's __ProgressBar events, and DetachSink undoes the
 * connection through the saved cookie. The five properties pass reads and writes straight to ocx
 * and throw InvalidActiveXStateException while ocx is null.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxProgressBarControl
{
    /// <summary>
    /// The Clsid attribute and the string passed to the base constructor carry the same CLSID, and
    /// AxHost creates the COM object from the constructor's value.
    /// </summary>
    [DesignTimeVisible(true)]
    [AxHost.Clsid("{e768cdf3-43ab-41e9-aa6d-a1a56eaf3666}")]
    public class AxProgressBar : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces succeeds, which is why every property accessor checks it
        /// before use.
        /// </summary>
        private ProgressBarControl._ProgressBar ocx;
        private AxProgressBarEventMulticaster eventMulticaster;
        /// <summary>
        /// Kept so that DetachSink can disconnect the same connection that CreateSink opened.
        /// </summary>
        private ConnectionPointCookie cookie;

        public AxProgressBar() : base("e768cdf3-43ab-41e9-aa6d-a1a56eaf3666")
        {
        }

        #region AxHost implementations

        protected override void CreateSink()
        {
            try
            {
                eventMulticaster = new AxProgressBarEventMulticaster(this);
                // Relies on ocx having been set by AttachInterfaces. The cookie registers
                // eventMulticaster as the sink for the __ProgressBar event interface.
                cookie = new ConnectionPointCookie(ocx, eventMulticaster,
                    typeof(ProgressBarControl.__ProgressBar));
            }
            catch (Exception)
            {
            }
        }

        protected override void DetachSink()
        {
            try
            {
                cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        protected override void AttachInterfaces()
        {
            try
            {
                // If this cast throws, the exception is swallowed and ocx stays null. Later
                // property access then throws InvalidActiveXStateException.
                ocx = (ProgressBarControl._ProgressBar)GetOcx();
            }
            catch (Exception)
            {
            }
        }

        #endregion AxHost implementations

        #region Properties

        /// <summary>
        /// Hidden keeps the designer from writing this value into generated code. DispId gives the
        /// dispatch member ID for the COM property.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x68030004)]
        public virtual bool Horizontalno
        {
            get
            {
                if (ocx == null)
                {
                    throw new InvalidActiveXStateException("Horizontalno", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Horizontalno;
            }
            set
            {
                if (ocx == null)
                {
                    throw new InvalidActiveXStateException("Horizontalno", ActiveXInvokeKind.PropertySet);
                }
                ocx.Horizontalno = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x68030003)]
        public virtual short Value
        {
            get
            {
                if (ocx == null)
                {
                    throw new InvalidActiveXStateException("Value", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Value;
            }
            set
            {
                if (ocx == null)
                {
                    throw new InvalidActiveXStateException("Value", ActiveXInvokeKind.PropertySet);
                }
                // The value is passed unchanged as a 16-bit short, so its range is -32768 to
                // 32767. Setting 50 sends 50 to ocx.Value, with no clamping in this wrapper.
                ocx.Value = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x68030002)]
        public virtual short PrvaGranica
        {
            get
            {
                if (ocx == null)
                {
                    throw new InvalidActiveXStateException("PrvaGranica", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.PrvaGranica;
            }
            set
            {
                if (ocx == null)
                {
                    throw new InvalidActiveXStateException("PrvaGranica", ActiveXInvokeKind.PropertySet);
                }
                ocx.PrvaGranica = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x68030001)]
        public virtual short DrugaGranica
        {
            get
            {
                if (ocx == null)
                {
                    throw new InvalidActiveXStateException("DrugaGranica", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.DrugaGranica;
            }
            set
            {
                if (ocx == null)
                {
                    throw new InvalidActiveXStateException("DrugaGranica", ActiveXInvokeKind.PropertySet);
                }
                ocx.DrugaGranica = value;
            }
        }

        /// <summary>
        /// Named CtlBackColor because the class already inherits BackColor from Control.
        /// ComAliasName records the COM side as a UInt32 OLE color.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x68030000)]
        [ComAliasName("System.UInt32")]
        public virtual Color CtlBackColor
        {
            get
            {
                if (ocx == null)
                {
                    throw new InvalidActiveXStateException("CtlBackColor", ActiveXInvokeKind.PropertyGet);
                }
                // GetColorFromOleColor turns the OLE color number from the COM object into a
                // System.Drawing.Color, and the setter converts back with GetOleColorFromColor.
                return GetColorFromOleColor(ocx.BackColor);
            }
            set
            {
                if (ocx == null)
                {
                    throw new InvalidActiveXStateException("CtlBackColor", ActiveXInvokeKind.PropertySet);
                }
                ocx.BackColor = GetOleColorFromColor(value);
            }
        }

        #endregion Properties
    }
}
