/* Stand-in for user32.dll GetFocus and DestroyIcon under Mono: GetFocus answers the window that has the keyboard focus in Mono's WinForms (XplatUI.GetFocus). */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stddef.h>

typedef void *P;

P GetFocus(void)
{
    static P method;
    P (*invoke)(P, P, P *, P *) = dlsym(RTLD_DEFAULT, "mono_runtime_invoke");
    P (*unbox)(P) = dlsym(RTLD_DEFAULT, "mono_object_unbox");
    if (!method) {
        P (*image_loaded)(const char *) = dlsym(RTLD_DEFAULT, "mono_image_loaded");
        P (*class_from_name)(P, const char *, const char *) = dlsym(RTLD_DEFAULT, "mono_class_from_name");
        P (*method_from_name)(P, const char *, int) = dlsym(RTLD_DEFAULT, "mono_class_get_method_from_name");
        P image = image_loaded("System.Windows.Forms");
        P klass = image ? class_from_name(image, "System.Windows.Forms", "XplatUI") : NULL;
        method = klass ? method_from_name(klass, "GetFocus", 0) : NULL;
        if (!method) return NULL;
    }
    P result = invoke(method, NULL, NULL, NULL);
    return result ? *(P *)unbox(result) : NULL;
}

/* Under Mono the handle from Bitmap.GetHicon is a libgdiplus image that a live Icon or Cursor may still use, so nothing is freed here. */
int DestroyIcon(P icon)
{
    return icon != NULL;
}
