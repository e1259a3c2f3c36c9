/* Stand-in for kernel32.dll's LoadLibraryA on Linux (libkernel32.so): opens the named library with
 * dlopen and returns its handle, or zero when it cannot. Like Windows, a bare name is looked for in
 * the program's folder first, which is where this library lies beside the program. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <limits.h>
#include <stdio.h>
#include <string.h>

void *LoadLibraryA(const char *name)
{
    Dl_info self;
    char path[PATH_MAX];
    const char *slash;
    void *handle = NULL;

    if (strchr(name, '/') == NULL && dladdr((void *)LoadLibraryA, &self) && (slash = strrchr(self.dli_fname, '/'))) {
        snprintf(path, sizeof path, "%.*s/%s", (int)(slash - self.dli_fname), self.dli_fname, name);
        handle = dlopen(path, RTLD_NOW);
    }
    return handle ? handle : dlopen(name, RTLD_NOW);
}
