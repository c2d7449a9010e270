/* Stand-in for srclient.dll's SRRemoveRestorePoint: removes the restore point with that sequence
   number from the stand-in Windows' store ($SystemRoot/System32/restorepoints.txt, kept by Wmi.vb).
   Returns 0, or ERROR_INVALID_DATA (13) when there is no such point. */
#include <stdio.h>
#include <stdlib.h>

int SRRemoveRestorePoint(int index)
{
    char path[4096], line[1024], *kept = NULL;
    size_t size = 0;
    int found = 0;
    snprintf(path, sizeof path, "%s/System32/restorepoints.txt", getenv("SystemRoot"));
    FILE *store = fopen(path, "r");
    if (!store) return 13;
    FILE *rest = open_memstream(&kept, &size);
    while (fgets(line, sizeof line, store)) {
        if (atoi(line) == index) found = 1;
        else fputs(line, rest);
    }
    fclose(store);
    fclose(rest);
    if (found) {
        store = fopen(path, "w");
        fputs(kept, store);
        fclose(store);
    }
    free(kept);
    return found ? 0 : 13;
}
