internal delegate bool _JniMarshal_PPCCCC_Z (System.IntPtr jnienv, System.IntPtr klass, char p0, char p1, char p2, char p3);
internal delegate bool _JniMarshal_PPCCC_Z (System.IntPtr jnienv, System.IntPtr klass, char p0, char p1, char p2);
internal delegate bool _JniMarshal_PPCC_Z (System.IntPtr jnienv, System.IntPtr klass, char p0, char p1);
internal delegate void _JniMarshal_PPCIJ_V (System.IntPtr jnienv, System.IntPtr klass, char p0, int p1, long p2);
internal delegate void _JniMarshal_PPIIJZ_V (System.IntPtr jnienv, System.IntPtr klass, int p0, int p1, long p2, bool p3);
