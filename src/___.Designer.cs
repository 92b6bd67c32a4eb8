namespace Calleza
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class ïïī : _DLG
    {
        internal virtual _BTN BTN_OK
        {
            get
            {
                return _BTN_OK;
            }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _BTN.ChangedEventHandler eventHandler = _C;
                if (_BTN_OK != null)
                {
                    _BTN_OK.Changed -= eventHandler;
                }

                _BTN_OK = value;
                if (_BTN_OK != null)
                {
                    _BTN_OK.Changed += eventHandler;
                }
            }
        }
        private _BTN _BTN_OK;

        internal virtual _EDT EDT_Mail
        {
            get
            {
                return _EDT_Mail;
            }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _EDT_Mail = value;
            }
        }
        private _EDT _EDT_Mail;

        internal virtual _LST LST_Overview
        {
            get
            {
                return _LST_Overview;
            }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _LST.ChangedEventHandler eventHandler = _C;
                if (_LST_Overview != null)
                {
                    _LST_Overview.Changed -= eventHandler;
                }

                _LST_Overview = value;
                if (_LST_Overview != null)
                {
                    _LST_Overview.Changed += eventHandler;
                }
            }
        }
        private _LST _LST_Overview;

        internal virtual _BTN BTN_Enable
        {
            get
            {
                return _BTN_Enable;
            }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _BTN.ChangedEventHandler eventHandler = _C;
                if (_BTN_Enable != null)
                {
                    _BTN_Enable.Changed -= eventHandler;
                }

                _BTN_Enable = value;
                if (_BTN_Enable != null)
                {
                    _BTN_Enable.Changed += eventHandler;
                }
            }
        }
        private _BTN _BTN_Enable;

        internal virtual _BTN BTN_Disable
        {
            get
            {
                return _BTN_Disable;
            }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _BTN.ChangedEventHandler eventHandler = _C;
                if (_BTN_Disable != null)
                {
                    _BTN_Disable.Changed -= eventHandler;
                }

                _BTN_Disable = value;
                if (_BTN_Disable != null)
                {
                    _BTN_Disable.Changed += eventHandler;
                }
            }
        }
        private _BTN _BTN_Disable;

        internal virtual _LBL LBL_ID
        {
            get
            {
                return _LBL_ID;
            }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _LBL_ID = value;
            }
        }
        private _LBL _LBL_ID;

        internal virtual _LBL LBL_Mail
        {
            get
            {
                return _LBL_Mail;
            }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _LBL_Mail = value;
            }
        }
        private _LBL _LBL_Mail;

        internal virtual _LBL LBL_ID_Value
        {
            get
            {
                return _LBL_ID_Value;
            }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _LBL_ID_Value = value;
            }
        }
        private _LBL _LBL_ID_Value;

        internal virtual _LBL LBL_Status_Value
        {
            get
            {
                return _LBL_Status_Value;
            }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _LBL_Status_Value = value;
            }
        }
        private _LBL _LBL_Status_Value;

        internal virtual _LBL LBL_Users_Value
        {
            get
            {
                return _LBL_Users_Value;
            }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _LBL_Users_Value = value;
            }
        }
        private _LBL _LBL_Users_Value;

        internal virtual _LBL LBL_Status
        {
            get
            {
                return _LBL_Status;
            }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _LBL_Status = value;
            }
        }
        private _LBL _LBL_Status;

        internal virtual _LBL LBL_Users
        {
            get
            {
                return _LBL_Users;
            }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _LBL_Users = value;
            }
        }
        private _LBL _LBL_Users;

        internal virtual _LBL LBL_Name_Value
        {
            get
            {
                return _LBL_Name_Value;
            }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _LBL_Name_Value = value;
            }
        }
        private _LBL _LBL_Name_Value;

        internal virtual _LBL LBL_Name
        {
            get
            {
                return _LBL_Name;
            }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _LBL_Name = value;
            }
        }
        private _LBL _LBL_Name;

        internal virtual _LBL LBL_Updates
        {
            get
            {
                return _LBL_Updates;
            }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _LBL_Updates = value;
            }
        }
        private _LBL _LBL_Updates;

        internal virtual _LBL LBL_Updates_Value
        {
            get
            {
                return _LBL_Updates_Value;
            }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _LBL_Updates_Value = value;
            }
        }
        private _LBL _LBL_Updates_Value;
    }
}
