-- Texts of the photo add-on (014). Torvozo.AddOnMIREREX.mdb = ../../lib/Torvozo.Internationalization/LocalizedText.sql + this file:
--   cat ../../lib/Torvozo.Internationalization/LocalizedText.sql Torvozo.AddOnMIREREX.sql | sqlite3 Torvozo.AddOnMIREREX.mdb
-- Domain 0: PhotoWindowManager; domain 1: ControlPhoto.
INSERT INTO LocalizedText VALUES
 (0, 0, 'en', 'Photo'), (0, 0, 'fr', 'Photo'),
 (0, 1, 'en', 'Take a photo with the camera, or load, paste or drop a picture.'),
 (0, 1, 'fr', 'Prenez une photo avec la caméra, ou chargez, collez ou déposez une image.'),
 (1, 0, 'en', 'Video'), (1, 0, 'fr', 'Vidéo'),
 (1, 1, 'en', 'Photo'), (1, 1, 'fr', 'Photo'),
 (1, 2, 'en', 'Capture (Space)'), (1, 2, 'fr', 'Capturer (Espace)'),
 (1, 3, 'en', 'Load a picture'), (1, 3, 'fr', 'Charger une image'),
 (1, 4, 'en', 'Save as'), (1, 4, 'fr', 'Enregistrer sous'),
 (1, 5, 'en', 'Copy'), (1, 5, 'fr', 'Copier'),
 (1, 6, 'en', 'Paste'), (1, 6, 'fr', 'Coller'),
 (1, 7, 'en', 'Remove'), (1, 7, 'fr', 'Supprimer'),
 (1, 8, 'en', 'Open a picture'), (1, 8, 'fr', 'Ouvrir une image'),
 (1, 9, 'en', 'Save the photo'), (1, 9, 'fr', 'Enregistrer la photo'),
 (1, 10, 'en', 'Image files'), (1, 10, 'fr', 'Fichiers image');
