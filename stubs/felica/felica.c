/* Stand-in for the FeliCa reader library felica_for_vb.dll (Felica.vb) on machines without the reader:
 * a card is "laid on the reader" by writing its IDm (16 hex digits) into the file named by the
 * environment variable FELICA_CARD_FILE; an empty or missing file means no card. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

typedef struct { unsigned char *system_code; unsigned char time_slot; } polling_t;
typedef struct { unsigned char *idm; unsigned char *pmm; } card_information_t;

unsigned char initialize_library(void) { return 1; }
unsigned char dispose_library(void) { return 1; }
unsigned char open_reader_writer_auto(void) { return 1; }
unsigned char close_reader_writer(void) { return 1; }

unsigned char polling_and_get_card_information(polling_t *polling, unsigned char *number_of_cards,
                                               card_information_t *info)
{
    const char *path = getenv("FELICA_CARD_FILE");
    char text[64] = {0};
    unsigned char idm[8];
    FILE *f;
    int i;
    (void)polling;
    if (!path || !(f = fopen(path, "r"))) return 0;
    if (!fgets(text, sizeof text, f)) text[0] = 0;
    fclose(f);
    for (i = 0; i < 8; i++) {
        unsigned int b;
        if (sscanf(text + 2 * i, "%2x", &b) != 1) return 0;
        idm[i] = (unsigned char)b;
    }
    memcpy(info->idm, idm, 8);
    memset(info->pmm, 0, 8);
    *number_of_cards = 1;
    return 1;
}
