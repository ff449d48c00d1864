# Test tool: python3 ChiudiFinestra.py WINDOW_ID sends the window the X11 WM_DELETE_WINDOW message,
# as a window manager does when the user clicks the close box (Xvfb has no window manager).
import ctypes, sys
X = ctypes.cdll.LoadLibrary("libX11.so.6")
X.XOpenDisplay.restype = ctypes.c_void_p
X.XInternAtom.restype = ctypes.c_ulong
X.XInternAtom.argtypes = [ctypes.c_void_p, ctypes.c_char_p, ctypes.c_int]
X.XSendEvent.argtypes = [ctypes.c_void_p, ctypes.c_ulong, ctypes.c_int, ctypes.c_long, ctypes.c_void_p]
X.XFlush.argtypes = [ctypes.c_void_p]


class Evento(ctypes.Structure):
    _fields_ = [("type", ctypes.c_int), ("serial", ctypes.c_ulong), ("send_event", ctypes.c_int),
                ("display", ctypes.c_void_p), ("window", ctypes.c_ulong), ("message_type", ctypes.c_ulong),
                ("format", ctypes.c_int), ("data", ctypes.c_long * 5), ("riserva", ctypes.c_long * 12)]


schermo = X.XOpenDisplay(None)
finestra = int(sys.argv[1])
evento = Evento(type=33, display=schermo, window=finestra, format=32,
                message_type=X.XInternAtom(schermo, b"WM_PROTOCOLS", 0))
evento.data[0] = X.XInternAtom(schermo, b"WM_DELETE_WINDOW", 0)
X.XSendEvent(schermo, finestra, 0, 0, ctypes.byref(evento))
X.XFlush(schermo)
