/*
 * Stand-in for NORTAREL.exe, the host program that 001_GalsaNix watches (the real one is not here).
 * A plain native process: built as NORTAREL.exe, Mono's Process.GetProcessesByName("NORTAREL") finds
 * it as Windows would (a "mono X.exe" process would be named "mono-sgen" instead).
 * Its memory use grows so that GalsaNix's limit can be passed:
 *   NORTAREL.exe [MB added per second, default 5] [MB at start, default 20] [MB cap, default 2048]
 * GalsaNix starts it with no arguments. It runs until it is stopped.
 */
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

int main(int argc, char **argv)
{
    long grow = argc > 1 ? atol(argv[1]) : 5;
    long held = argc > 2 ? atol(argv[2]) : 20;
    long cap = argc > 3 ? atol(argv[3]) : 2048;
    long mb = 0;

    for (;;) {
        /* Touch every page so the memory counts in the process's working set. */
        while (mb < held && mb < cap) {
            char *block = malloc(1024 * 1024);
            if (block == NULL) break;
            memset(block, 1, 1024 * 1024);
            mb++;
        }
        sleep(1);
        held += grow;
    }
    return 0;
}
