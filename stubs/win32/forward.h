/* Shared part of the Windows DLL stand-ins: hands a call on to a Visual Basic method of the
   Stubs assembly (namespace Win32Stub) through Mono's embedding API, so the work stays in VB. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stddef.h>
typedef void *P;

static P sym(const char *n) { return dlsym(RTLD_DEFAULT, n); }

/* Finds Win32Stub.<klass>.<name> taking argc arguments in the Stubs assembly. */
static P find_method(const char *klass, const char *name, int argc) {
    P (*load)(const char *, P) = sym("mono_assembly_load_with_partial_name");
    P (*image)(P) = sym("mono_assembly_get_image");
    P (*class_from_name)(P, const char *, const char *) = sym("mono_class_from_name");
    P (*find)(P, const char *, int) = sym("mono_class_get_method_from_name");
    P a = load("Stubs", NULL); if (!a) return NULL;
    P k = class_from_name(image(a), "Win32Stub", klass); if (!k) return NULL;
    return find(k, name, argc);
}

/* Calls a shared method whose arguments are pointers to Integer/IntPtr values and returns its Integer. */
static int invoke_int(P method, P *args) {
    P (*invoke)(P, P, P *, P *) = sym("mono_runtime_invoke");
    P (*unbox)(P) = sym("mono_object_unbox");
    if (!method) return 0;
    P r = invoke(method, NULL, args, NULL);
    return r ? *(int *)unbox(r) : 0;
}

#define FORWARD_METHOD(var, klass, name, argc) \
    static P var; if (!var) var = find_method(klass, name, argc)
