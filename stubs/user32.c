/* Stand-in for Windows' user32 low-level hooks (SetWindowsHookEx, CallNextHookEx, UnhookWindowsHookEx),
 * built into libuser32.so where the OS is not Windows, where Mono finds it for Lib "user32".
 * On a thread of its own each hook reads the X server's key or button events with the X RECORD
 * extension and calls the hook procedure with them as Windows would. X input cannot be swallowed,
 * so what the procedure returns is not used. */
#include <X11/Xlib.h>
#include <X11/XKBlib.h>
#include <X11/Xproto.h>
#include <X11/keysym.h>
#include <X11/extensions/record.h>
#include <pthread.h>
#include <stdint.h>
#include <stdlib.h>

#define WH_KEYBOARD_LL 13
#define WM_KEYDOWN 0x100
#define WM_KEYUP 0x101
#define WM_MOUSEMOVE 0x200

typedef intptr_t (*HOOKPROC)(int nCode, intptr_t wParam, void *lParam);
typedef struct { uint32_t vkCode, scanCode, flags, time; uintptr_t dwExtraInfo; } KBDLLHOOKSTRUCT;
typedef struct { int32_t x, y; uint32_t mouseData, flags, time; uintptr_t dwExtraInfo; } MSLLHOOKSTRUCT;

typedef struct {
    int id;
    HOOKPROC proc;
    Display *control, *data;
    XRecordContext context;
    pthread_t thread;
} Hook;

/* Windows' virtual-key code of an X key: letters upper case, digits as they are, others 0xFF. */
static uint32_t virtual_key(Display *display, int keycode)
{
    KeySym sym = XkbKeycodeToKeysym(display, keycode, 0, 0);
    if (sym >= XK_a && sym <= XK_z) return 'A' + (sym - XK_a);
    if (sym >= XK_0 && sym <= XK_9) return sym;
    return 0xFF;
}

static void on_event(XPointer closure, XRecordInterceptData *record)
{
    /* WM_LBUTTONDOWN, WM_MBUTTONDOWN, WM_RBUTTONDOWN for X buttons 1, 2, 3; each UP is one more. */
    static const int button_down[] = { 0, 0x201, 0x207, 0x204 };
    Hook *hook = (Hook *)closure;
    if (record->category == XRecordFromServer) {
        xEvent *event = (xEvent *)record->data;
        int type = event->u.u.type & 0x7F, detail = event->u.u.detail;
        if (hook->id == WH_KEYBOARD_LL) {
            KBDLLHOOKSTRUCT key = { virtual_key(hook->control, detail), detail, type == KeyRelease ? 0x80 : 0,
                                    event->u.keyButtonPointer.time, 0 };
            hook->proc(0, type == KeyPress ? WM_KEYDOWN : WM_KEYUP, &key);
        } else {
            MSLLHOOKSTRUCT mouse = { event->u.keyButtonPointer.rootX, event->u.keyButtonPointer.rootY, 0, 0,
                                     event->u.keyButtonPointer.time, 0 };
            if (type == MotionNotify)
                hook->proc(0, WM_MOUSEMOVE, &mouse);
            else if (detail >= 1 && detail <= 3)
                hook->proc(0, button_down[detail] + (type == ButtonRelease), &mouse);
        }
    }
    XRecordFreeData(record);
}

static void *record_events(void *closure)
{
    Hook *hook = closure;
    XRecordEnableContext(hook->data, hook->context, on_event, (XPointer)hook);
    return NULL;
}

void *SetWindowsHookEx(int idHook, HOOKPROC lpfn, void *hMod, uint32_t dwThreadId)
{
    XRecordClientSpec clients = XRecordAllClients;
    XRecordRange *range;
    Hook *hook = calloc(1, sizeof *hook);
    hook->id = idHook;
    hook->proc = lpfn;
    hook->control = XOpenDisplay(NULL);
    hook->data = XOpenDisplay(NULL);
    if (!hook->control || !hook->data || !(range = XRecordAllocRange())) {
        if (hook->control) XCloseDisplay(hook->control);
        if (hook->data) XCloseDisplay(hook->data);
        free(hook);
        return NULL;
    }
    range->device_events.first = idHook == WH_KEYBOARD_LL ? KeyPress : ButtonPress;
    range->device_events.last = idHook == WH_KEYBOARD_LL ? KeyRelease : MotionNotify;
    hook->context = XRecordCreateContext(hook->control, 0, &clients, 1, &range, 1);
    XFree(range);
    XSync(hook->control, False);
    pthread_create(&hook->thread, NULL, record_events, hook);
    return hook;
}

intptr_t CallNextHookEx(void *hhk, int nCode, intptr_t wParam, void *lParam)
{
    return 0;
}

int UnhookWindowsHookEx(void *hhk)
{
    Hook *hook = hhk;
    XRecordDisableContext(hook->control, hook->context);
    XSync(hook->control, False);
    pthread_join(hook->thread, NULL);
    XRecordFreeContext(hook->control, hook->context);
    XCloseDisplay(hook->data);
    XCloseDisplay(hook->control);
    free(hook);
    return 1;
}
