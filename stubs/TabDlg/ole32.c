/* Stand-in for Windows' ole32 (not the real one): the class-object table behind
 * CoRegisterClassObject and CoCreateInstance, which Mono's COM interop calls for "new SSTabClass()".
 * Built as libole32.so; a registered class object must be an IClassFactory. */
#include <string.h>

typedef struct { unsigned char bytes[16]; } GUID;
typedef struct Factory Factory;
typedef struct {
    long (*QueryInterface)(Factory *self, const GUID *iid, void **object);
    unsigned long (*AddRef)(Factory *self);
    unsigned long (*Release)(Factory *self);
    long (*CreateInstance)(Factory *self, void *outer, const GUID *iid, void **object);
} FactoryVtbl;
struct Factory { const FactoryVtbl *vtbl; };

#define MAX_CLASSES 16
#define REGDB_E_CLASSNOTREG ((long)0x80040154)
#define E_OUTOFMEMORY ((long)0x8007000E)
static GUID classes[MAX_CLASSES];
static Factory *factories[MAX_CLASSES];
static int count;

long CoRegisterClassObject(const GUID *clsid, Factory *factory, unsigned int context, unsigned int flags, unsigned int *cookie)
{
    if (count == MAX_CLASSES)
        return E_OUTOFMEMORY;
    factory->vtbl->AddRef(factory);
    classes[count] = *clsid;
    factories[count] = factory;
    *cookie = ++count;
    return 0;
}

long CoCreateInstance(const GUID *clsid, void *outer, unsigned int context, const GUID *iid, void **object)
{
    for (int i = count - 1; i >= 0; i--)
        if (memcmp(&classes[i], clsid, sizeof(GUID)) == 0)
            return factories[i]->vtbl->CreateInstance(factories[i], outer, iid, object);
    *object = 0;
    return REGDB_E_CLASSNOTREG;
}
