/* Stand-in for Windows' psapi.dll, used off Windows only: EmptyWorkingSet, which Form_main calls
   to lower its memory use, gives the free memory of the process heap back to the system. */
#include <malloc.h>

int EmptyWorkingSet(void *process)
{
    (void)process;
    malloc_trim(0);
    return 1;
}
