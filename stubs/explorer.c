/* Stand-in for the Windows desktop shell (explorer): it only stays running until it is ended. */
#include <unistd.h>

int main(void)
{
    for (;;)
        pause();
}
