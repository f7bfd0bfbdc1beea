/* Stand-in for kernel32.dll on Linux: only SetProcessWorkingSetSize, which src/Memory.vb calls.
   A process's working set bounds are its resident set limits here. Build it with gcc -shared -fPIC
   into libkernel32.so and load it with LD_PRELOAD, so that Mono finds it in "__Internal". */
#include <sys/resource.h>

int SetProcessWorkingSetSize(void *process, int min, int max)
{
    struct rlimit limit = { min, max };
    return setrlimit(RLIMIT_RSS, &limit) == 0;
}
