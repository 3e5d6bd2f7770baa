/* Stand-in for rsportui64.dll, the serial boards' driver library (a device that can't be had here).
 * Built as librsportui64.so, where Mono finds it for "rsportui64.dll". At each call it reads its
 * board table from the environment variable RSPORTUI_BOARDS, for example "2:3,4,0,0;5:0,0,7,0":
 * board 2 has COM3 on cable 1 and COM4 on cable 2, board 5 has COM7 on cable 3. Unset, there is no
 * driver: GetBoardId answers 255 and GetComPort 0. */
#include <stdlib.h>
#include <string.h>

#define MAX_BOARDS 32

struct board { unsigned char id, port[4]; };

/* Reads the table into boards; returns how many there are, or -1 when the variable is unset. */
static int read_table(struct board *boards)
{
    const char *p = getenv("RSPORTUI_BOARDS");
    int n = 0, cable;
    char *end;
    if (!p) return -1;
    while (*p && n < MAX_BOARDS) {
        memset(&boards[n], 0, sizeof boards[n]);
        boards[n].id = (unsigned char)strtol(p, &end, 10);
        if (end == p || *end != ':') break;
        p = end + 1;
        for (cable = 0; cable < 4; cable++) {
            boards[n].port[cable] = (unsigned char)strtol(p, &end, 10);
            p = *end == ',' ? end + 1 : end;
        }
        n++;
        p += strcspn(p, ";");
        if (*p == ';') p++;
    }
    return n;
}

unsigned char GetComPort(char *buf, unsigned char size)
{
    struct board boards[MAX_BOARDS];
    int n = read_table(boards), b, cable, count = 0;
    for (b = 0; b < n; b++)
        for (cable = 0; cable < 4; cable++)
            if (boards[b].port[cable]) {
                if (count < size) buf[count] = (char)boards[b].port[cable];
                count++;
            }
    return (unsigned char)count;
}

int GetBoardIdCableNo(char *port, char *boardId, char *cableNo)
{
    struct board boards[MAX_BOARDS];
    int n = read_table(boards), b, cable, number;
    if (strncmp(port, "COM", 3) != 0) return 0;
    number = atoi(port + 3);
    for (b = 0; b < n; b++)
        for (cable = 0; cable < 4; cable++)
            if (number > 0 && boards[b].port[cable] == number) {
                boardId[0] = (char)boards[b].id;
                cableNo[0] = (char)(cable + 1);
                return 1;
            }
    return 0;
}

unsigned char GetBoardId(char *buf, unsigned char size)
{
    struct board boards[MAX_BOARDS];
    int n = read_table(boards), b;
    if (n < 0) return 255;
    for (b = 0; b < n && b < size; b++) buf[b] = (char)boards[b].id;
    return (unsigned char)n;
}

unsigned char GetCableNo(unsigned char boardId, char *buf, unsigned char size)
{
    struct board boards[MAX_BOARDS];
    int n = read_table(boards), b, cable;
    for (b = 0; b < n; b++)
        if (boards[b].id == boardId) {
            for (cable = 0; cable < 4 && cable < size; cable++) buf[cable] = (char)boards[b].port[cable];
            return 1;
        }
    return 0;
}
